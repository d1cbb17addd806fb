Namespace BelvaTro.Forms
Partial Class EventData
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventData))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Profile")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Profile.Series")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Profile.Series.List")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Add.Top")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Add.Bottom")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Clear")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Reset")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Sample.Series")
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Sample.Series.List")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Add.Top")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Add.Bottom")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Clear")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Reset")
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Profile.Series")
        Dim ComboBoxTool3 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Profile.Series.List")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Add.Top")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Add.Bottom")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Clear")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool4 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Sample.Series")
        Dim ComboBoxTool4 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Sample.Series.List")
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Add.Top")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Add.Bottom")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Clear")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sample.Series.Reset")
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Profile.Series.Reset")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("DOCalculator")
        Dim LabelTool5 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DO Calculator")
        Dim TextBoxTool1 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Altitude.Factor")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calculate.pc")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calculate.mg")
        Dim LabelTool6 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DO Calculator")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim TextBoxTool2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Altitude.Factor")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calculate.pc")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Calculate.mg")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim UltraTreeNode1 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTreeNode2 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim Override2 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("rt_unit", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("unit_code")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("unit_desc")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("unit_type")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("status_flag")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("esri_xy")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("esri_z")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ebatch")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Grid.Popup")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exclude")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Include")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("SendTo")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exclude")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Include")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("SendTo")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SendTo.Excel")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SendTo.Excel")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tabEventProfile = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabEventProfile_Fill_Panel = New System.Windows.Forms.Panel()
        Me.chartControl = New SyreRa.Reports.Graphs.ChartControl()
        Me._tabEventProfile_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.toolbarManagerChart = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.imageList = New System.Windows.Forms.ImageList(Me.components)
        Me._tabEventProfile_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._tabEventProfile_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tabEventTable = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabProfileTable = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabProfileTable_Fill_Panel = New System.Windows.Forms.Panel()
        Me.gridProfile = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me._tabProfileTable_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.toolbarManagerProfile = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._tabProfileTable_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._tabProfileTable_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tabSampleTable = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gridSample = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.EventData_Fill_Panel = New System.Windows.Forms.Panel()
        Me.panelFill = New System.Windows.Forms.Panel()
        Me.groupBoxEvent = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dtEventDate = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblSecchiDepth = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStationDepth = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLakeDepth = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLakeHeight = New Infragistics.Win.Misc.UltraLabel()
        Me.numSecchiDepth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.numStationDepth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.numLakeDepth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.numLakeHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lblThermoHypo = New Infragistics.Win.Misc.UltraLabel()
        Me.lblEpiThermo = New Infragistics.Win.Misc.UltraLabel()
        Me.numThermoHypo = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.numEpiThermo = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.chkIsothermal = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblEventDate = New Infragistics.Win.Misc.UltraLabel()
        Me.ultraTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.groupBoxFacility = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboDay = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMonth = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblStation = New Infragistics.Win.Misc.UltraLabel()
        Me.lblStartOfSummer = New Infragistics.Win.Misc.UltraLabel()
        Me.numAltitude = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lblAltitude = New Infragistics.Win.Misc.UltraLabel()
        Me.txtLake = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLake = New Infragistics.Win.Misc.UltraLabel()
        Me.txtStation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.verticalSplitter = New System.Windows.Forms.Splitter()
        Me.ultraTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me._EventData_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._EventData_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._EventData_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._EventData_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.EventDataSet = New SyreRa.EventDataSet()
        Me.gridEvent = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.cboUnit = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboElevUnit = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.toolbarManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.tabEventProfile.SuspendLayout()
        Me.tabEventProfile_Fill_Panel.SuspendLayout()
        CType(Me.toolbarManagerChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEventTable.SuspendLayout()
        Me.tabProfileTable.SuspendLayout()
        Me.tabProfileTable_Fill_Panel.SuspendLayout()
        CType(Me.gridProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toolbarManagerProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSampleTable.SuspendLayout()
        CType(Me.gridSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EventData_Fill_Panel.SuspendLayout()
        Me.panelFill.SuspendLayout()
        CType(Me.groupBoxEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxEvent.SuspendLayout()
        CType(Me.dtEventDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSecchiDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStationDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLakeDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLakeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThermoHypo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEpiThermo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ultraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultraTabControl.SuspendLayout()
        CType(Me.groupBoxFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxFacility.SuspendLayout()
        CType(Me.cboDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAltitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ultraTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboElevUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabEventProfile
        '
        Me.tabEventProfile.Controls.Add(Me.tabEventProfile_Fill_Panel)
        Me.tabEventProfile.Controls.Add(Me._tabEventProfile_Toolbars_Dock_Area_Left)
        Me.tabEventProfile.Controls.Add(Me._tabEventProfile_Toolbars_Dock_Area_Right)
        Me.tabEventProfile.Controls.Add(Me._tabEventProfile_Toolbars_Dock_Area_Top)
        Me.tabEventProfile.Controls.Add(Me._tabEventProfile_Toolbars_Dock_Area_Bottom)
        Me.tabEventProfile.Location = New System.Drawing.Point(1, 23)
        Me.tabEventProfile.Name = "tabEventProfile"
        Me.tabEventProfile.Size = New System.Drawing.Size(593, 488)
        '
        'tabEventProfile_Fill_Panel
        '
        Me.tabEventProfile_Fill_Panel.Controls.Add(Me.chartControl)
        Me.tabEventProfile_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabEventProfile_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabEventProfile_Fill_Panel.Location = New System.Drawing.Point(0, 27)
        Me.tabEventProfile_Fill_Panel.Name = "tabEventProfile_Fill_Panel"
        Me.tabEventProfile_Fill_Panel.Size = New System.Drawing.Size(593, 461)
        Me.tabEventProfile_Fill_Panel.TabIndex = 0
        '
        'chartControl
        '
        Me.chartControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chartControl.Location = New System.Drawing.Point(0, 0)
        Me.chartControl.Name = "chartControl"
        Me.chartControl.Size = New System.Drawing.Size(593, 461)
        Me.chartControl.TabIndex = 0
        Me.chartControl.ToolbarPosition = SyreRa.Reports.Graphs.ChartControl.DockedPosition.Top
        '
        '_tabEventProfile_Toolbars_Dock_Area_Left
        '
        Me._tabEventProfile_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabEventProfile_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._tabEventProfile_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._tabEventProfile_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabEventProfile_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 27)
        Me._tabEventProfile_Toolbars_Dock_Area_Left.Name = "_tabEventProfile_Toolbars_Dock_Area_Left"
        Me._tabEventProfile_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 461)
        Me._tabEventProfile_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManagerChart
        '
        'toolbarManagerChart
        '
        Me.toolbarManagerChart.DesignerFlags = 1
        Me.toolbarManagerChart.DockWithinContainer = Me.tabEventProfile
        Me.toolbarManagerChart.ImageListSmall = Me.imageList
        Me.toolbarManagerChart.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        LabelTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1, ComboBoxTool1, ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, LabelTool2, ComboBoxTool2, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8})
        UltraToolbar1.Text = "Profile"
        Me.toolbarManagerChart.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        LabelTool3.SharedPropsInternal.Caption = "Profile Series:"
        ComboBoxTool3.ValueList = ValueList1
        Appearance1.Image = "FillUp.png"
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        ButtonTool9.SharedPropsInternal.Caption = "Add Profile Series Top"
        ButtonTool9.SharedPropsInternal.ToolTipText = "Add profile series to top axis"
        Appearance2.Image = "FillDown.png"
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool10.SharedPropsInternal.Caption = "Add Profile Series Bottom"
        ButtonTool10.SharedPropsInternal.ToolTipText = "Add profile series to bottom axis"
        Appearance3.Image = "Clear_16x16.png"
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool11.SharedPropsInternal.Caption = "Clear selected profile series"
        ButtonTool11.SharedPropsInternal.ToolTipText = "Clear selected profile series"
        LabelTool4.SharedPropsInternal.Caption = "Sample Series:"
        ComboBoxTool4.ValueList = ValueList2
        Appearance4.Image = "FillUp.png"
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool12.SharedPropsInternal.Caption = "Add Sample Series Top"
        ButtonTool12.SharedPropsInternal.ToolTipText = "Add sample series to top axis"
        Appearance5.Image = "FillDown.png"
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool13.SharedPropsInternal.Caption = "Add Sample Series Bottom"
        ButtonTool13.SharedPropsInternal.ToolTipText = "Add sample series to bottom axis"
        Appearance6.Image = "Clear_16x16.png"
        ButtonTool14.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool14.SharedPropsInternal.Caption = "Clear Selected Sample Series"
        ButtonTool14.SharedPropsInternal.ToolTipText = "Clear selected sample series"
        Appearance76.Image = resources.GetObject("Appearance76.Image")
        ButtonTool15.SharedPropsInternal.AppearancesLarge.Appearance = Appearance76
        Appearance107.Image = resources.GetObject("Appearance107.Image")
        ButtonTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance107
        ButtonTool15.SharedPropsInternal.Caption = "Clear all sample series"
        ButtonTool15.SharedPropsInternal.ToolTipText = "Clear all sample series"
        Appearance77.Image = resources.GetObject("Appearance77.Image")
        ButtonTool16.SharedPropsInternal.AppearancesLarge.Appearance = Appearance77
        Appearance106.Image = resources.GetObject("Appearance106.Image")
        ButtonTool16.SharedPropsInternal.AppearancesSmall.Appearance = Appearance106
        ButtonTool16.SharedPropsInternal.Caption = "Clear all profile series"
        ButtonTool16.SharedPropsInternal.ToolTipText = "Clear all profile series"
        Me.toolbarManagerChart.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool3, ComboBoxTool3, ButtonTool9, ButtonTool10, ButtonTool11, LabelTool4, ComboBoxTool4, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16})
        '
        'imageList
        '
        Me.imageList.ImageStream = CType(resources.GetObject("imageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList.Images.SetKeyName(0, "Excel_16x16.png")
        Me.imageList.Images.SetKeyName(1, "DoubleRightArrowHS.png")
        Me.imageList.Images.SetKeyName(2, "Clear_16x16.png")
        Me.imageList.Images.SetKeyName(3, "FillUp.png")
        Me.imageList.Images.SetKeyName(4, "FillDown.png")
        Me.imageList.Images.SetKeyName(5, "calendar_16x16.gif")
        Me.imageList.Images.SetKeyName(6, "BelvaTroStation_16x16.png")
        '
        '_tabEventProfile_Toolbars_Dock_Area_Right
        '
        Me._tabEventProfile_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabEventProfile_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._tabEventProfile_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._tabEventProfile_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabEventProfile_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(593, 27)
        Me._tabEventProfile_Toolbars_Dock_Area_Right.Name = "_tabEventProfile_Toolbars_Dock_Area_Right"
        Me._tabEventProfile_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 461)
        Me._tabEventProfile_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManagerChart
        '
        '_tabEventProfile_Toolbars_Dock_Area_Top
        '
        Me._tabEventProfile_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabEventProfile_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._tabEventProfile_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._tabEventProfile_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabEventProfile_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._tabEventProfile_Toolbars_Dock_Area_Top.Name = "_tabEventProfile_Toolbars_Dock_Area_Top"
        Me._tabEventProfile_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(593, 27)
        Me._tabEventProfile_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManagerChart
        '
        '_tabEventProfile_Toolbars_Dock_Area_Bottom
        '
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 488)
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.Name = "_tabEventProfile_Toolbars_Dock_Area_Bottom"
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(593, 0)
        Me._tabEventProfile_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManagerChart
        '
        'tabEventTable
        '
        Me.tabEventTable.Controls.Add(Me.gridEvent)
        Me.tabEventTable.Controls.Add(Me.cboUnit)
        Me.tabEventTable.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabEventTable.Name = "tabEventTable"
        Me.tabEventTable.Size = New System.Drawing.Size(593, 488)
        '
        'tabProfileTable
        '
        Me.tabProfileTable.Controls.Add(Me.tabProfileTable_Fill_Panel)
        Me.tabProfileTable.Controls.Add(Me._tabProfileTable_Toolbars_Dock_Area_Left)
        Me.tabProfileTable.Controls.Add(Me._tabProfileTable_Toolbars_Dock_Area_Right)
        Me.tabProfileTable.Controls.Add(Me._tabProfileTable_Toolbars_Dock_Area_Top)
        Me.tabProfileTable.Controls.Add(Me._tabProfileTable_Toolbars_Dock_Area_Bottom)
        Me.tabProfileTable.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabProfileTable.Name = "tabProfileTable"
        Me.tabProfileTable.Size = New System.Drawing.Size(593, 488)
        '
        'tabProfileTable_Fill_Panel
        '
        Me.tabProfileTable_Fill_Panel.Controls.Add(Me.gridProfile)
        Me.tabProfileTable_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabProfileTable_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabProfileTable_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.tabProfileTable_Fill_Panel.Name = "tabProfileTable_Fill_Panel"
        Me.tabProfileTable_Fill_Panel.Size = New System.Drawing.Size(452, 488)
        Me.tabProfileTable_Fill_Panel.TabIndex = 0
        '
        'gridProfile
        '
        Me.toolbarManager.SetContextMenuUltra(Me.gridProfile, "Grid.Popup")
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridProfile.DisplayLayout.Appearance = Appearance7
        Me.gridProfile.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridProfile.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.gridProfile.DisplayLayout.GroupByBox.Appearance = Appearance8
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridProfile.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance9
        Me.gridProfile.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridProfile.DisplayLayout.GroupByBox.Hidden = True
        Appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance10.BackColor2 = System.Drawing.SystemColors.Control
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridProfile.DisplayLayout.GroupByBox.PromptAppearance = Appearance10
        Me.gridProfile.DisplayLayout.MaxColScrollRegions = 1
        Me.gridProfile.DisplayLayout.MaxRowScrollRegions = 1
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridProfile.DisplayLayout.Override.ActiveCellAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.SystemColors.Highlight
        Appearance12.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridProfile.DisplayLayout.Override.ActiveRowAppearance = Appearance12
        Me.gridProfile.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.gridProfile.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Me.gridProfile.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.gridProfile.DisplayLayout.Override.CellAppearance = Appearance14
        Me.gridProfile.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.gridProfile.DisplayLayout.Override.CellPadding = 0
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.gridProfile.DisplayLayout.Override.GroupByRowAppearance = Appearance15
        Appearance16.TextHAlignAsString = "Left"
        Me.gridProfile.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.gridProfile.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.gridProfile.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Me.gridProfile.DisplayLayout.Override.RowAppearance = Appearance17
        Me.gridProfile.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gridProfile.DisplayLayout.Override.TemplateAddRowAppearance = Appearance18
        Me.gridProfile.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.gridProfile.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.gridProfile.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.gridProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridProfile.Location = New System.Drawing.Point(0, 0)
        Me.gridProfile.Name = "gridProfile"
        Me.gridProfile.Size = New System.Drawing.Size(452, 488)
        Me.gridProfile.TabIndex = 0
        Me.gridProfile.Text = "UltraGrid1"
        '
        '_tabProfileTable_Toolbars_Dock_Area_Left
        '
        Me._tabProfileTable_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabProfileTable_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._tabProfileTable_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._tabProfileTable_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabProfileTable_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._tabProfileTable_Toolbars_Dock_Area_Left.Name = "_tabProfileTable_Toolbars_Dock_Area_Left"
        Me._tabProfileTable_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 488)
        Me._tabProfileTable_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManagerProfile
        '
        'toolbarManagerProfile
        '
        Me.toolbarManagerProfile.DesignerFlags = 1
        Me.toolbarManagerProfile.DockWithinContainer = Me.tabProfileTable
        Me.toolbarManagerProfile.ShowFullMenusDelay = 500
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.IsStockToolbar = False
        TextBoxTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool17.InstanceProps.IsFirstInGroup = True
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool5, TextBoxTool1, ButtonTool17, ButtonTool18})
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.CaptionPlacement = Infragistics.Win.TextPlacement.BelowImage
        UltraToolbar2.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar2.Settings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        UltraToolbar2.Settings.ToolOrientation = Infragistics.Win.UltraWinToolbars.ToolOrientation.Vertical
        UltraToolbar2.Settings.UseLargeImages = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar2.ShowInToolbarList = False
        UltraToolbar2.Text = "DOCalculator"
        Me.toolbarManagerProfile.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Appearance19.FontData.BoldAsString = "True"
        Appearance19.TextHAlignAsString = "Center"
        LabelTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        LabelTool6.SharedPropsInternal.Caption = "DO Calculator"
        TextBoxTool2.Locked = True
        TextBoxTool2.SharedPropsInternal.Caption = "Altitude Factor:"
        TextBoxTool2.SharedPropsInternal.ToolTipText = "Altitude Factor is calculated using the maximum of the altitude and lake height."
        TextBoxTool2.SharedPropsInternal.Width = 140
        Appearance20.Image = Global.SyreRa.My.BelvaTro.Resources.Resources.calculator
        ButtonTool19.SharedPropsInternal.AppearancesLarge.Appearance = Appearance20
        ButtonTool19.SharedPropsInternal.Caption = "Calculate DO %"
        ButtonTool19.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool19.SharedPropsInternal.ToolTipText = "Calculate DO % based on DO mg"
        Appearance21.Image = Global.SyreRa.My.BelvaTro.Resources.Resources.calculator
        ButtonTool20.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        ButtonTool20.SharedPropsInternal.Caption = "Calculate DO mg"
        ButtonTool20.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool20.SharedPropsInternal.ToolTipText = "Calculate DO mg based on DO %"
        Me.toolbarManagerProfile.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool6, TextBoxTool2, ButtonTool19, ButtonTool20})
        '
        '_tabProfileTable_Toolbars_Dock_Area_Right
        '
        Me._tabProfileTable_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabProfileTable_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._tabProfileTable_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._tabProfileTable_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabProfileTable_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(452, 0)
        Me._tabProfileTable_Toolbars_Dock_Area_Right.Name = "_tabProfileTable_Toolbars_Dock_Area_Right"
        Me._tabProfileTable_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(141, 488)
        Me._tabProfileTable_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManagerProfile
        '
        '_tabProfileTable_Toolbars_Dock_Area_Top
        '
        Me._tabProfileTable_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabProfileTable_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._tabProfileTable_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._tabProfileTable_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabProfileTable_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._tabProfileTable_Toolbars_Dock_Area_Top.Name = "_tabProfileTable_Toolbars_Dock_Area_Top"
        Me._tabProfileTable_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(593, 0)
        Me._tabProfileTable_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManagerProfile
        '
        '_tabProfileTable_Toolbars_Dock_Area_Bottom
        '
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 488)
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.Name = "_tabProfileTable_Toolbars_Dock_Area_Bottom"
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(593, 0)
        Me._tabProfileTable_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManagerProfile
        '
        'tabSampleTable
        '
        Me.tabSampleTable.Controls.Add(Me.gridSample)
        Me.tabSampleTable.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabSampleTable.Name = "tabSampleTable"
        Me.tabSampleTable.Size = New System.Drawing.Size(593, 488)
        '
        'gridSample
        '
        Me.toolbarManager.SetContextMenuUltra(Me.gridSample, "Grid.Popup")
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridSample.DisplayLayout.Appearance = Appearance22
        Me.gridSample.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridSample.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.gridSample.DisplayLayout.GroupByBox.Appearance = Appearance23
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridSample.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance24
        Me.gridSample.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridSample.DisplayLayout.GroupByBox.Hidden = True
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance25.BackColor2 = System.Drawing.SystemColors.Control
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridSample.DisplayLayout.GroupByBox.PromptAppearance = Appearance25
        Me.gridSample.DisplayLayout.MaxColScrollRegions = 1
        Me.gridSample.DisplayLayout.MaxRowScrollRegions = 1
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridSample.DisplayLayout.Override.ActiveCellAppearance = Appearance26
        Appearance27.BackColor = System.Drawing.SystemColors.Highlight
        Appearance27.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridSample.DisplayLayout.Override.ActiveRowAppearance = Appearance27
        Me.gridSample.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.gridSample.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Me.gridSample.DisplayLayout.Override.CardAreaAppearance = Appearance28
        Appearance29.BorderColor = System.Drawing.Color.Silver
        Appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.gridSample.DisplayLayout.Override.CellAppearance = Appearance29
        Me.gridSample.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.gridSample.DisplayLayout.Override.CellPadding = 0
        Appearance30.BackColor = System.Drawing.SystemColors.Control
        Appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance30.BorderColor = System.Drawing.SystemColors.Window
        Me.gridSample.DisplayLayout.Override.GroupByRowAppearance = Appearance30
        Appearance31.TextHAlignAsString = "Left"
        Me.gridSample.DisplayLayout.Override.HeaderAppearance = Appearance31
        Me.gridSample.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.gridSample.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Me.gridSample.DisplayLayout.Override.RowAppearance = Appearance32
        Me.gridSample.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance33.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gridSample.DisplayLayout.Override.TemplateAddRowAppearance = Appearance33
        Me.gridSample.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.gridSample.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.gridSample.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.gridSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridSample.Location = New System.Drawing.Point(0, 0)
        Me.gridSample.Name = "gridSample"
        Me.gridSample.Size = New System.Drawing.Size(593, 488)
        Me.gridSample.TabIndex = 0
        Me.gridSample.Text = "UltraGrid1"
        '
        'EventData_Fill_Panel
        '
        Me.EventData_Fill_Panel.Controls.Add(Me.panelFill)
        Me.EventData_Fill_Panel.Controls.Add(Me.verticalSplitter)
        Me.EventData_Fill_Panel.Controls.Add(Me.ultraTree)
        Me.EventData_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.EventData_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EventData_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.EventData_Fill_Panel.Name = "EventData_Fill_Panel"
        Me.EventData_Fill_Panel.Size = New System.Drawing.Size(1009, 595)
        Me.EventData_Fill_Panel.TabIndex = 0
        '
        'panelFill
        '
        Me.panelFill.Controls.Add(Me.groupBoxEvent)
        Me.panelFill.Controls.Add(Me.ultraTabControl)
        Me.panelFill.Controls.Add(Me.groupBoxFacility)
        Me.panelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFill.Location = New System.Drawing.Point(159, 0)
        Me.panelFill.Name = "panelFill"
        Me.panelFill.Size = New System.Drawing.Size(850, 595)
        Me.panelFill.TabIndex = 4
        '
        'groupBoxEvent
        '
        Me.groupBoxEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.groupBoxEvent.Controls.Add(Me.dtEventDate)
        Me.groupBoxEvent.Controls.Add(Me.lblSecchiDepth)
        Me.groupBoxEvent.Controls.Add(Me.lblStationDepth)
        Me.groupBoxEvent.Controls.Add(Me.lblLakeDepth)
        Me.groupBoxEvent.Controls.Add(Me.lblLakeHeight)
        Me.groupBoxEvent.Controls.Add(Me.numSecchiDepth)
        Me.groupBoxEvent.Controls.Add(Me.numStationDepth)
        Me.groupBoxEvent.Controls.Add(Me.numLakeDepth)
        Me.groupBoxEvent.Controls.Add(Me.numLakeHeight)
        Me.groupBoxEvent.Controls.Add(Me.lblThermoHypo)
        Me.groupBoxEvent.Controls.Add(Me.lblEpiThermo)
        Me.groupBoxEvent.Controls.Add(Me.numThermoHypo)
        Me.groupBoxEvent.Controls.Add(Me.numEpiThermo)
        Me.groupBoxEvent.Controls.Add(Me.chkIsothermal)
        Me.groupBoxEvent.Controls.Add(Me.lblEventDate)
        Me.groupBoxEvent.Enabled = False
        Me.groupBoxEvent.Location = New System.Drawing.Point(6, 69)
        Me.groupBoxEvent.Name = "groupBoxEvent"
        Me.groupBoxEvent.Size = New System.Drawing.Size(229, 514)
        Me.groupBoxEvent.TabIndex = 3
        Me.groupBoxEvent.Text = "Event Info:"
        '
        'dtEventDate
        '
        Me.dtEventDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EventDataSet, "dt_basic_result.result_date", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, Nothing, "d"))
        Me.dtEventDate.Location = New System.Drawing.Point(57, 25)
        Me.dtEventDate.Name = "dtEventDate"
        Me.dtEventDate.ReadOnly = True
        Me.dtEventDate.Size = New System.Drawing.Size(77, 22)
        Me.dtEventDate.TabIndex = 16
        Me.dtEventDate.TabStop = False
        '
        'lblSecchiDepth
        '
        Me.lblSecchiDepth.AutoSize = True
        Me.lblSecchiDepth.Location = New System.Drawing.Point(17, 208)
        Me.lblSecchiDepth.Name = "lblSecchiDepth"
        Me.lblSecchiDepth.Size = New System.Drawing.Size(73, 15)
        Me.lblSecchiDepth.TabIndex = 15
        Me.lblSecchiDepth.Text = "Secchi Depth:"
        '
        'lblStationDepth
        '
        Me.lblStationDepth.AutoSize = True
        Me.lblStationDepth.Location = New System.Drawing.Point(17, 180)
        Me.lblStationDepth.Name = "lblStationDepth"
        Me.lblStationDepth.Size = New System.Drawing.Size(77, 15)
        Me.lblStationDepth.TabIndex = 14
        Me.lblStationDepth.Text = "Station Depth:"
        '
        'lblLakeDepth
        '
        Me.lblLakeDepth.AutoSize = True
        Me.lblLakeDepth.Location = New System.Drawing.Point(17, 152)
        Me.lblLakeDepth.Name = "lblLakeDepth"
        Me.lblLakeDepth.Size = New System.Drawing.Size(38, 15)
        Me.lblLakeDepth.TabIndex = 13
        Me.lblLakeDepth.Text = "Depth:"
        '
        'lblLakeHeight
        '
        Me.lblLakeHeight.AutoSize = True
        Me.lblLakeHeight.Location = New System.Drawing.Point(15, 124)
        Me.lblLakeHeight.Name = "lblLakeHeight"
        Me.lblLakeHeight.Size = New System.Drawing.Size(41, 15)
        Me.lblLakeHeight.TabIndex = 12
        Me.lblLakeHeight.Text = "Height:"
        '
        'numSecchiDepth
        '
        Me.numSecchiDepth.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.secchi_depth", True))
        Me.numSecchiDepth.Location = New System.Drawing.Point(143, 204)
        Me.numSecchiDepth.Name = "numSecchiDepth"
        Me.numSecchiDepth.Nullable = True
        Me.numSecchiDepth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numSecchiDepth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numSecchiDepth.Size = New System.Drawing.Size(77, 22)
        Me.numSecchiDepth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numSecchiDepth.TabIndex = 11
        '
        'numStationDepth
        '
        Me.numStationDepth.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.station_depth", True))
        Me.numStationDepth.Location = New System.Drawing.Point(143, 176)
        Me.numStationDepth.Name = "numStationDepth"
        Me.numStationDepth.Nullable = True
        Me.numStationDepth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numStationDepth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numStationDepth.Size = New System.Drawing.Size(77, 22)
        Me.numStationDepth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numStationDepth.TabIndex = 10
        '
        'numLakeDepth
        '
        Me.numLakeDepth.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.total_depth", True))
        Me.numLakeDepth.Location = New System.Drawing.Point(143, 148)
        Me.numLakeDepth.Name = "numLakeDepth"
        Me.numLakeDepth.Nullable = True
        Me.numLakeDepth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numLakeDepth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numLakeDepth.Size = New System.Drawing.Size(77, 22)
        Me.numLakeDepth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numLakeDepth.TabIndex = 6
        '
        'numLakeHeight
        '
        Me.numLakeHeight.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.datum_value", True))
        Me.numLakeHeight.Location = New System.Drawing.Point(143, 120)
        Me.numLakeHeight.Name = "numLakeHeight"
        Me.numLakeHeight.Nullable = True
        Me.numLakeHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numLakeHeight.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numLakeHeight.Size = New System.Drawing.Size(77, 22)
        Me.numLakeHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numLakeHeight.TabIndex = 5
        '
        'lblThermoHypo
        '
        Me.lblThermoHypo.AutoSize = True
        Me.lblThermoHypo.Location = New System.Drawing.Point(15, 96)
        Me.lblThermoHypo.Name = "lblThermoHypo"
        Me.lblThermoHypo.Size = New System.Drawing.Size(110, 15)
        Me.lblThermoHypo.TabIndex = 9
        Me.lblThermoHypo.Text = "Thermo Hypo Depth:"
        '
        'lblEpiThermo
        '
        Me.lblEpiThermo.AutoSize = True
        Me.lblEpiThermo.Location = New System.Drawing.Point(15, 66)
        Me.lblEpiThermo.Name = "lblEpiThermo"
        Me.lblEpiThermo.Size = New System.Drawing.Size(99, 15)
        Me.lblEpiThermo.TabIndex = 8
        Me.lblEpiThermo.Text = "Epi Thermo Depth:"
        '
        'numThermoHypo
        '
        Me.numThermoHypo.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.thermo_hypo", True))
        Me.numThermoHypo.Location = New System.Drawing.Point(143, 92)
        Me.numThermoHypo.Name = "numThermoHypo"
        Me.numThermoHypo.Nullable = True
        Me.numThermoHypo.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numThermoHypo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numThermoHypo.Size = New System.Drawing.Size(77, 22)
        Me.numThermoHypo.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numThermoHypo.TabIndex = 4
        '
        'numEpiThermo
        '
        Me.numEpiThermo.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_measure_datum.epi_thermo", True))
        Me.numEpiThermo.Location = New System.Drawing.Point(143, 62)
        Me.numEpiThermo.Name = "numEpiThermo"
        Me.numEpiThermo.Nullable = True
        Me.numEpiThermo.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numEpiThermo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numEpiThermo.Size = New System.Drawing.Size(77, 22)
        Me.numEpiThermo.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numEpiThermo.TabIndex = 3
        '
        'chkIsothermal
        '
        Me.chkIsothermal.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button
        Me.chkIsothermal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIsothermal.DataBindings.Add(New System.Windows.Forms.Binding("CheckedValue", Me.EventDataSet, "dt_measure_datum.isothermal_yn", True))
        Me.chkIsothermal.Location = New System.Drawing.Point(140, 25)
        Me.chkIsothermal.Name = "chkIsothermal"
        Me.chkIsothermal.Size = New System.Drawing.Size(77, 20)
        Me.chkIsothermal.TabIndex = 2
        Me.chkIsothermal.Text = "Isothermal"
        '
        'lblEventDate
        '
        Me.lblEventDate.AutoSize = True
        Me.lblEventDate.Location = New System.Drawing.Point(15, 29)
        Me.lblEventDate.Name = "lblEventDate"
        Me.lblEventDate.Size = New System.Drawing.Size(32, 15)
        Me.lblEventDate.TabIndex = 0
        Me.lblEventDate.Text = "Date:"
        '
        'ultraTabControl
        '
        Me.ultraTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ultraTabControl.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.ultraTabControl.Controls.Add(Me.tabEventTable)
        Me.ultraTabControl.Controls.Add(Me.tabEventProfile)
        Me.ultraTabControl.Controls.Add(Me.tabProfileTable)
        Me.ultraTabControl.Controls.Add(Me.tabSampleTable)
        Me.ultraTabControl.Enabled = False
        Me.ultraTabControl.Location = New System.Drawing.Point(241, 69)
        Me.ultraTabControl.Name = "ultraTabControl"
        Me.ultraTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.ultraTabControl.Size = New System.Drawing.Size(597, 514)
        Me.ultraTabControl.TabIndex = 4
        UltraTab1.Key = "eventProfile"
        UltraTab1.TabPage = Me.tabEventProfile
        UltraTab1.Text = "Event Profile"
        UltraTab2.Key = "eventTable"
        UltraTab2.TabPage = Me.tabEventTable
        UltraTab2.Text = "Event Table"
        UltraTab3.Key = "profileTable"
        UltraTab3.TabPage = Me.tabProfileTable
        UltraTab3.Text = "Profile Table"
        UltraTab4.Key = "sampleTable"
        UltraTab4.TabPage = Me.tabSampleTable
        UltraTab4.Text = "Sample Table"
        Me.ultraTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(593, 488)
        '
        'groupBoxFacility
        '
        Me.groupBoxFacility.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupBoxFacility.Controls.Add(Me.cboElevUnit)
        Me.groupBoxFacility.Controls.Add(Me.cboDay)
        Me.groupBoxFacility.Controls.Add(Me.cboMonth)
        Me.groupBoxFacility.Controls.Add(Me.lblStation)
        Me.groupBoxFacility.Controls.Add(Me.lblStartOfSummer)
        Me.groupBoxFacility.Controls.Add(Me.numAltitude)
        Me.groupBoxFacility.Controls.Add(Me.lblAltitude)
        Me.groupBoxFacility.Controls.Add(Me.txtLake)
        Me.groupBoxFacility.Controls.Add(Me.lblLake)
        Me.groupBoxFacility.Controls.Add(Me.txtStation)
        Me.groupBoxFacility.Location = New System.Drawing.Point(6, 10)
        Me.groupBoxFacility.Name = "groupBoxFacility"
        Me.groupBoxFacility.Size = New System.Drawing.Size(832, 53)
        Me.groupBoxFacility.TabIndex = 2
        Me.groupBoxFacility.Text = "Facility and Station Info:"
        '
        'cboDay
        '
        Me.cboDay.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.start_of_summer", True))
        Me.cboDay.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboDay.Location = New System.Drawing.Point(757, 20)
        Me.cboDay.Name = "cboDay"
        Me.cboDay.Size = New System.Drawing.Size(40, 22)
        Me.cboDay.TabIndex = 24
        '
        'cboMonth
        '
        Me.cboMonth.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.start_of_summer", True))
        Me.cboMonth.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = 1
        ValueListItem1.DisplayText = "Jan"
        ValueListItem2.DataValue = 2
        ValueListItem2.DisplayText = "Feb"
        ValueListItem3.DataValue = 3
        ValueListItem3.DisplayText = "Mar"
        ValueListItem4.DataValue = 4
        ValueListItem4.DisplayText = "Apr"
        ValueListItem5.DataValue = 5
        ValueListItem5.DisplayText = "May"
        ValueListItem6.DataValue = 6
        ValueListItem6.DisplayText = "Jun"
        ValueListItem7.DataValue = 7
        ValueListItem7.DisplayText = "Jul"
        ValueListItem8.DataValue = 8
        ValueListItem8.DisplayText = "Aug"
        ValueListItem9.DataValue = 9
        ValueListItem9.DisplayText = "Sep"
        ValueListItem10.DataValue = 10
        ValueListItem10.DisplayText = "Oct"
        ValueListItem11.DataValue = 11
        ValueListItem11.DisplayText = "Nov"
        ValueListItem12.DataValue = 12
        ValueListItem12.DisplayText = "Dec"
        Me.cboMonth.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12})
        Me.cboMonth.Location = New System.Drawing.Point(696, 20)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(55, 22)
        Me.cboMonth.TabIndex = 23
        '
        'lblStation
        '
        Me.lblStation.AutoSize = True
        Me.lblStation.Location = New System.Drawing.Point(190, 24)
        Me.lblStation.Name = "lblStation"
        Me.lblStation.Size = New System.Drawing.Size(43, 15)
        Me.lblStation.TabIndex = 0
        Me.lblStation.Text = "Station:"
        '
        'lblStartOfSummer
        '
        Me.lblStartOfSummer.AutoSize = True
        Me.lblStartOfSummer.Location = New System.Drawing.Point(599, 24)
        Me.lblStartOfSummer.Name = "lblStartOfSummer"
        Me.lblStartOfSummer.Size = New System.Drawing.Size(93, 15)
        Me.lblStartOfSummer.TabIndex = 6
        Me.lblStartOfSummer.Text = "Start Of Summer:"
        '
        'numAltitude
        '
        Me.numAltitude.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.z_max", True))
        Me.numAltitude.Location = New System.Drawing.Point(437, 20)
        Me.numAltitude.Name = "numAltitude"
        Me.numAltitude.Nullable = True
        Me.numAltitude.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.numAltitude.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numAltitude.Size = New System.Drawing.Size(90, 22)
        Me.numAltitude.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.numAltitude.TabIndex = 21
        '
        'lblAltitude
        '
        Me.lblAltitude.AutoSize = True
        Me.lblAltitude.Location = New System.Drawing.Point(385, 24)
        Me.lblAltitude.Name = "lblAltitude"
        Me.lblAltitude.Size = New System.Drawing.Size(46, 15)
        Me.lblAltitude.TabIndex = 4
        Me.lblAltitude.Text = "Altitude:"
        '
        'txtLake
        '
        Me.txtLake.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.facility_code", True))
        Me.txtLake.Location = New System.Drawing.Point(55, 20)
        Me.txtLake.Name = "txtLake"
        Me.txtLake.ReadOnly = True
        Me.txtLake.Size = New System.Drawing.Size(129, 22)
        Me.txtLake.TabIndex = 3
        Me.txtLake.TabStop = False
        '
        'lblLake
        '
        Me.lblLake.AutoSize = True
        Me.lblLake.Location = New System.Drawing.Point(7, 24)
        Me.lblLake.Name = "lblLake"
        Me.lblLake.Size = New System.Drawing.Size(42, 15)
        Me.lblLake.TabIndex = 2
        Me.lblLake.Text = "Facility:"
        '
        'txtStation
        '
        Me.txtStation.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_location.sys_loc_code", True))
        Me.txtStation.Location = New System.Drawing.Point(239, 20)
        Me.txtStation.Name = "txtStation"
        Me.txtStation.ReadOnly = True
        Me.txtStation.Size = New System.Drawing.Size(140, 22)
        Me.txtStation.TabIndex = 1
        Me.txtStation.TabStop = False
        '
        'verticalSplitter
        '
        Me.verticalSplitter.Location = New System.Drawing.Point(156, 0)
        Me.verticalSplitter.Name = "verticalSplitter"
        Me.verticalSplitter.Size = New System.Drawing.Size(3, 595)
        Me.verticalSplitter.TabIndex = 1
        Me.verticalSplitter.TabStop = False
        '
        'ultraTree
        '
        Me.ultraTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.ultraTree.ImageList = Me.imageList
        Me.ultraTree.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ultraTree.Location = New System.Drawing.Point(0, 0)
        Me.ultraTree.Name = "ultraTree"
        Me.ultraTree.NodeConnectorColor = System.Drawing.SystemColors.ControlDark
        UltraTreeNode1.Key = "location"
        Appearance34.Image = "BelvaTroStation_16x16.png"
        Override1.NodeAppearance = Appearance34
        Override1.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.CheckOnExpand
        UltraTreeNode1.Override = Override1
        UltraTreeNode1.Text = "Stations ..."
        UltraTreeNode2.Key = "date"
        Appearance35.Image = "calendar_16x16.gif"
        Override2.NodeAppearance = Appearance35
        Override2.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.CheckOnExpand
        UltraTreeNode2.Override = Override2
        UltraTreeNode2.Text = "Dates ..."
        Me.ultraTree.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode1, UltraTreeNode2})
        Me.ultraTree.Size = New System.Drawing.Size(156, 595)
        Me.ultraTree.TabIndex = 0
        '
        '_EventData_Toolbars_Dock_Area_Left
        '
        Me._EventData_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._EventData_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._EventData_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._EventData_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EventData_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._EventData_Toolbars_Dock_Area_Left.Name = "_EventData_Toolbars_Dock_Area_Left"
        Me._EventData_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 595)
        Me._EventData_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManager
        '
        '_EventData_Toolbars_Dock_Area_Right
        '
        Me._EventData_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._EventData_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._EventData_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._EventData_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EventData_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1009, 0)
        Me._EventData_Toolbars_Dock_Area_Right.Name = "_EventData_Toolbars_Dock_Area_Right"
        Me._EventData_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 595)
        Me._EventData_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManager
        '
        '_EventData_Toolbars_Dock_Area_Top
        '
        Me._EventData_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._EventData_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._EventData_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._EventData_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EventData_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._EventData_Toolbars_Dock_Area_Top.Name = "_EventData_Toolbars_Dock_Area_Top"
        Me._EventData_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1009, 0)
        Me._EventData_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManager
        '
        '_EventData_Toolbars_Dock_Area_Bottom
        '
        Me._EventData_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._EventData_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._EventData_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._EventData_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EventData_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 595)
        Me._EventData_Toolbars_Dock_Area_Bottom.Name = "_EventData_Toolbars_Dock_Area_Bottom"
        Me._EventData_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1009, 0)
        Me._EventData_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManager
        '
        'EventDataSet
        '
        Me.EventDataSet.DataSetName = "EventDataSet"
        Me.EventDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'gridEvent
        '
        Me.toolbarManager.SetContextMenuUltra(Me.gridEvent, "Grid.Popup")
        Me.gridEvent.DataMember = "dt_location_parameter"
        Me.gridEvent.DataSource = Me.EventDataSet
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridEvent.DisplayLayout.Appearance = Appearance36
        Me.gridEvent.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridEvent.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance37.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance37.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance37.BorderColor = System.Drawing.SystemColors.Window
        Me.gridEvent.DisplayLayout.GroupByBox.Appearance = Appearance37
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridEvent.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance38
        Me.gridEvent.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.gridEvent.DisplayLayout.GroupByBox.Hidden = True
        Appearance39.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance39.BackColor2 = System.Drawing.SystemColors.Control
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance39.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridEvent.DisplayLayout.GroupByBox.PromptAppearance = Appearance39
        Me.gridEvent.DisplayLayout.MaxColScrollRegions = 1
        Me.gridEvent.DisplayLayout.MaxRowScrollRegions = 1
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridEvent.DisplayLayout.Override.ActiveCellAppearance = Appearance40
        Appearance41.BackColor = System.Drawing.SystemColors.Highlight
        Appearance41.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridEvent.DisplayLayout.Override.ActiveRowAppearance = Appearance41
        Me.gridEvent.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.gridEvent.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance42.BackColor = System.Drawing.SystemColors.Window
        Me.gridEvent.DisplayLayout.Override.CardAreaAppearance = Appearance42
        Appearance43.BorderColor = System.Drawing.Color.Silver
        Appearance43.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.gridEvent.DisplayLayout.Override.CellAppearance = Appearance43
        Me.gridEvent.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.gridEvent.DisplayLayout.Override.CellPadding = 0
        Appearance44.BackColor = System.Drawing.SystemColors.Control
        Appearance44.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance44.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance44.BorderColor = System.Drawing.SystemColors.Window
        Me.gridEvent.DisplayLayout.Override.GroupByRowAppearance = Appearance44
        Appearance45.TextHAlignAsString = "Left"
        Me.gridEvent.DisplayLayout.Override.HeaderAppearance = Appearance45
        Me.gridEvent.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.gridEvent.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Appearance46.BorderColor = System.Drawing.Color.Silver
        Me.gridEvent.DisplayLayout.Override.RowAppearance = Appearance46
        Me.gridEvent.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance47.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gridEvent.DisplayLayout.Override.TemplateAddRowAppearance = Appearance47
        Me.gridEvent.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.gridEvent.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.gridEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridEvent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridEvent.Location = New System.Drawing.Point(0, 0)
        Me.gridEvent.Name = "gridEvent"
        Me.gridEvent.Size = New System.Drawing.Size(593, 488)
        Me.gridEvent.TabIndex = 0
        Me.gridEvent.Text = "UltraGrid1"
        '
        'cboUnit
        '
        Me.cboUnit.CheckedListSettings.CheckStateMember = ""
        Me.cboUnit.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.elev_unit", True))
        Me.cboUnit.DataMember = "rt_unit"
        Me.cboUnit.DataSource = Me.EventDataSet
        Appearance48.BackColor = System.Drawing.SystemColors.Window
        Appearance48.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cboUnit.DisplayLayout.Appearance = Appearance48
        Me.cboUnit.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboUnit.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance49.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance49.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance49.BorderColor = System.Drawing.SystemColors.Window
        Me.cboUnit.DisplayLayout.GroupByBox.Appearance = Appearance49
        Appearance50.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboUnit.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance50
        Me.cboUnit.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance51.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance51.BackColor2 = System.Drawing.SystemColors.Control
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance51.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboUnit.DisplayLayout.GroupByBox.PromptAppearance = Appearance51
        Me.cboUnit.DisplayLayout.MaxColScrollRegions = 1
        Me.cboUnit.DisplayLayout.MaxRowScrollRegions = 1
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Appearance52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboUnit.DisplayLayout.Override.ActiveCellAppearance = Appearance52
        Appearance53.BackColor = System.Drawing.SystemColors.Highlight
        Appearance53.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cboUnit.DisplayLayout.Override.ActiveRowAppearance = Appearance53
        Me.cboUnit.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboUnit.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit.DisplayLayout.Override.CardAreaAppearance = Appearance54
        Appearance55.BorderColor = System.Drawing.Color.Silver
        Appearance55.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboUnit.DisplayLayout.Override.CellAppearance = Appearance55
        Me.cboUnit.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cboUnit.DisplayLayout.Override.CellPadding = 0
        Appearance56.BackColor = System.Drawing.SystemColors.Control
        Appearance56.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance56.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance56.BorderColor = System.Drawing.SystemColors.Window
        Me.cboUnit.DisplayLayout.Override.GroupByRowAppearance = Appearance56
        Appearance57.TextHAlignAsString = "Left"
        Me.cboUnit.DisplayLayout.Override.HeaderAppearance = Appearance57
        Me.cboUnit.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cboUnit.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Appearance58.BorderColor = System.Drawing.Color.Silver
        Me.cboUnit.DisplayLayout.Override.RowAppearance = Appearance58
        Me.cboUnit.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance59.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboUnit.DisplayLayout.Override.TemplateAddRowAppearance = Appearance59
        Me.cboUnit.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboUnit.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboUnit.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboUnit.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit.Location = New System.Drawing.Point(384, 90)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(100, 23)
        Me.cboUnit.TabIndex = 23
        '
        'cboElevUnit
        '
        Me.cboElevUnit.CheckedListSettings.CheckStateMember = ""
        Me.cboElevUnit.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.EventDataSet, "dt_facility.elev_unit", True))
        Me.cboElevUnit.DataMember = "rt_unit"
        Me.cboElevUnit.DataSource = Me.EventDataSet
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cboElevUnit.DisplayLayout.Appearance = Appearance60
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn1.Header.Caption = "Unit"
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn2.Header.Caption = "Desc"
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Hidden = True
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Hidden = True
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Hidden = True
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Hidden = True
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7})
        Me.cboElevUnit.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.cboElevUnit.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboElevUnit.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance61.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance61.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance61.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance61.BorderColor = System.Drawing.SystemColors.Window
        Me.cboElevUnit.DisplayLayout.GroupByBox.Appearance = Appearance61
        Appearance62.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboElevUnit.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance62
        Me.cboElevUnit.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance63.BackColor2 = System.Drawing.SystemColors.Control
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance63.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboElevUnit.DisplayLayout.GroupByBox.PromptAppearance = Appearance63
        Me.cboElevUnit.DisplayLayout.MaxColScrollRegions = 1
        Me.cboElevUnit.DisplayLayout.MaxRowScrollRegions = 1
        Appearance64.BackColor = System.Drawing.SystemColors.Window
        Appearance64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboElevUnit.DisplayLayout.Override.ActiveCellAppearance = Appearance64
        Appearance65.BackColor = System.Drawing.SystemColors.Highlight
        Appearance65.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cboElevUnit.DisplayLayout.Override.ActiveRowAppearance = Appearance65
        Me.cboElevUnit.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboElevUnit.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance66.BackColor = System.Drawing.SystemColors.Window
        Me.cboElevUnit.DisplayLayout.Override.CardAreaAppearance = Appearance66
        Appearance67.BorderColor = System.Drawing.Color.Silver
        Appearance67.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboElevUnit.DisplayLayout.Override.CellAppearance = Appearance67
        Me.cboElevUnit.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cboElevUnit.DisplayLayout.Override.CellPadding = 0
        Appearance68.BackColor = System.Drawing.SystemColors.Control
        Appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance68.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance68.BorderColor = System.Drawing.SystemColors.Window
        Me.cboElevUnit.DisplayLayout.Override.GroupByRowAppearance = Appearance68
        Appearance69.TextHAlignAsString = "Left"
        Me.cboElevUnit.DisplayLayout.Override.HeaderAppearance = Appearance69
        Me.cboElevUnit.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cboElevUnit.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Appearance70.BorderColor = System.Drawing.Color.Silver
        Me.cboElevUnit.DisplayLayout.Override.RowAppearance = Appearance70
        Me.cboElevUnit.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance71.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboElevUnit.DisplayLayout.Override.TemplateAddRowAppearance = Appearance71
        Me.cboElevUnit.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboElevUnit.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboElevUnit.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboElevUnit.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboElevUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboElevUnit.Location = New System.Drawing.Point(533, 20)
        Me.cboElevUnit.Name = "cboElevUnit"
        Me.cboElevUnit.Size = New System.Drawing.Size(60, 23)
        Me.cboElevUnit.TabIndex = 22
        '
        'toolbarManager
        '
        Me.toolbarManager.DesignerFlags = 1
        Me.toolbarManager.DockWithinContainer = Me
        Me.toolbarManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.toolbarManager.ImageListSmall = Me.imageList
        Me.toolbarManager.ShowFullMenusDelay = 500
        PopupMenuTool1.SharedPropsInternal.Caption = "Grid.Popup"
        PopupMenuTool2.InstanceProps.IsFirstInGroup = True
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool21, ButtonTool22, PopupMenuTool2})
        ButtonTool23.SharedPropsInternal.Caption = "Exclude Value"
        ButtonTool24.SharedPropsInternal.Caption = "Include Value"
        Appearance72.Image = 1
        PopupMenuTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance72
        PopupMenuTool3.SharedPropsInternal.Caption = "Send To ..."
        PopupMenuTool3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool25})
        Appearance73.Image = 0
        ButtonTool26.SharedPropsInternal.AppearancesSmall.Appearance = Appearance73
        ButtonTool26.SharedPropsInternal.Caption = "E&xcel"
        Me.toolbarManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, ButtonTool23, ButtonTool24, PopupMenuTool3, ButtonTool26})
        '
        'EventData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 595)
        Me.Controls.Add(Me.EventData_Fill_Panel)
        Me.Controls.Add(Me._EventData_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._EventData_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._EventData_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._EventData_Toolbars_Dock_Area_Bottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EventData"
        Me.Text = "EventData"
        Me.tabEventProfile.ResumeLayout(False)
        Me.tabEventProfile_Fill_Panel.ResumeLayout(False)
        CType(Me.toolbarManagerChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEventTable.ResumeLayout(False)
        Me.tabEventTable.PerformLayout()
        Me.tabProfileTable.ResumeLayout(False)
        Me.tabProfileTable_Fill_Panel.ResumeLayout(False)
        CType(Me.gridProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toolbarManagerProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSampleTable.ResumeLayout(False)
        CType(Me.gridSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EventData_Fill_Panel.ResumeLayout(False)
        Me.panelFill.ResumeLayout(False)
        CType(Me.groupBoxEvent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxEvent.ResumeLayout(False)
        Me.groupBoxEvent.PerformLayout()
        CType(Me.dtEventDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSecchiDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStationDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLakeDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLakeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThermoHypo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEpiThermo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ultraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultraTabControl.ResumeLayout(False)
        CType(Me.groupBoxFacility, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxFacility.ResumeLayout(False)
        Me.groupBoxFacility.PerformLayout()
        CType(Me.cboDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAltitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ultraTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridEvent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboElevUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
