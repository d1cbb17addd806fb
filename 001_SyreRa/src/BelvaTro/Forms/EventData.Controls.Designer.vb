Namespace BelvaTro.Forms
Partial Class EventData
    Inherits System.Windows.Forms.Form

    Friend WithEvents toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents EventData_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _EventData_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _EventData_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _EventData_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _EventData_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents verticalSplitter As System.Windows.Forms.Splitter
    Friend WithEvents ultraTree As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents groupBoxFacility As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents panelFill As System.Windows.Forms.Panel
    Friend WithEvents groupBoxEvent As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ultraTabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabEventTable As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabEventProfile As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabProfileTable As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabSampleTable As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents EventDataSet As SyreRa.EventDataSet
    Friend WithEvents numAltitude As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblAltitude As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtLake As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLake As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtStation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblStation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboMonth As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblStartOfSummer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboDay As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboElevUnit As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblEventDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkIsothermal As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents numThermoHypo As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numEpiThermo As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblThermoHypo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblEpiThermo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents numSecchiDepth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numStationDepth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numLakeDepth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numLakeHeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblSecchiDepth As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStationDepth As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLakeDepth As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLakeHeight As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gridEvent As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cboUnit As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents gridProfile As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridSample As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents toolbarManagerChart As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents tabEventProfile_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _tabEventProfile_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _tabEventProfile_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _tabEventProfile_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _tabEventProfile_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents chartControl As SyreRa.Reports.Graphs.ChartControl
    Friend WithEvents imageList As System.Windows.Forms.ImageList
    Friend WithEvents tabProfileTable_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _tabProfileTable_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents toolbarManagerProfile As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _tabProfileTable_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _tabProfileTable_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _tabProfileTable_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents dtEventDate As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
End Namespace
