Namespace BelvaTro.Forms
Partial Public Class Application
	Inherits SyreRa.Common.Forms.Form

	'NOTE: The following procedure is required by the Design Manager
	'It can be modified using the Design Manager.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Application))
        Dim StatusBarPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StatusBarPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StatusBarPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlMenuAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim tlMenuPreferences As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View.Preferences")
        Dim tlMenuExit As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim tlMenuLogin As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Login")
        Dim tlMenuOpen As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File.Open")
        Dim tlMenuSave As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Save")
        Dim tlMenuConfig As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Configure")
        Dim tlMenuRegister As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Register")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Home")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Import")
        Dim tlRibbonImport As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Deliverable")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim tlRibbonActionLevels As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.ActionLevels")
        Dim tlRibbonGroups As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Groups")
        Dim RibbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Reports")
        Dim tlRibbonRefData As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reference Tables")
        Dim tlRibbonDataTables As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Tables")
        Dim tlRibbonViews As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Views")
        Dim tlRibbonReports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reports")
        Dim RibbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Tools")
        Dim tlRibbonLimnoEvent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.EventData")
        Dim tlRibbonLimnoIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Isopleth")
        Dim tlRibbonIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Surfer.Isopleth")
        Dim tlRibbonExcelIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Excel.Isopleth")
        Dim tlRibbonGoogleEarthIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Google Earth Isopleth")
        Dim tlRibbonVerticalProfile As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Vertical Profile")
        Dim tlRibbonTrendAnalysis As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Trend.Analysis")
        Dim RibbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim tlRibbonLakeResults As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.LakeResults")
        Dim tlRibbonSampleList As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.SampleList")
        Dim tlRibbonAnnual As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.AnnualAverages")
        Dim tlRibbonMonthly As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.MonthlyAverages")
        Dim tlRibbonBurns As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.Burns")
        Dim tlRibbonCarlson As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.Carlson")
        Dim tlRibbonHVOD As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.HVOD")
        Dim tlQATLogin As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Login")
        Dim tlQATFavorites As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Favorites")
        Dim tlTabHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help")
        Dim tlAppFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlAppFileLogin As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Login")
        Dim tlAppFileNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New Database")
        Dim tlAppFileOpen As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File.Open")
        Dim tlAppFileSave As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Save")
        Dim tlAppFileImport As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Import")
        Dim tlAppFileExport As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Export")
        Dim tlAppFileConfigure As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Configure")
        Dim tlAppFileRegister As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Register")
        Dim tlAppFileMRUList As Infragistics.Win.UltraWinToolbars.ListTool = New Infragistics.Win.UltraWinToolbars.ListTool("File.MRUList")
        Dim tlAppFileExit As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim tlAppExit As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlAppAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlLogin As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Login")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlNewDatabase As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New Database")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlOpenDatabase As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open Database")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlConfigTree As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Configure")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlConfigTreeNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New Database")
        Dim tlConfigTreeDatabases As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Configure Databases")
        Dim tlConfigTreeUsers As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Configure Users")
        Dim tlConfigureConnections As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Configure Databases")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlConfigureUsers As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Configure Users")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim viewMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("View")
        Dim viewMenuToolbars As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Toolbars")
        Dim viewMenuInterfaces As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Interfaces")
        Dim tlOption As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View.Preferences")
        Dim tools As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim tlMigrate As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Migrate EQuIS 3")
        Dim toolbars As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Toolbars")
        Dim tlToolbarGeology As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Geology", "")
        Dim tlToolbarLimnology As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Limnology", "")
        Dim tlToolbarStandard As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Standard", "")
        Dim tlToolbarWorkspace As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Workspace", "")
        Dim tlLimnoIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Isopleth")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlVerticalProfile As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Vertical Profile")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlInterfaces As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Interfaces")
        Dim tlInterfacesADR As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ADR")
        Dim tlInterfacesLogPlot As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("LogPlot")
        Dim tlInterfacesRockWorks As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RockWorks")
        Dim tlInterfacesGMS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GMS")
        Dim tlInterfacesEVS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EVS")
        Dim tlInterfacesGINT As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("gINT")
        Dim tlInterfacesDUMPStat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DUMPStat")
        Dim tlInterfacesCARStat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CARStat")
        Dim tlInterfacesArcMap As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ArcMap")
        Dim tlInterfacesArcScene As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ArcScene")
        Dim tlLogPlot As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("LogPlot")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlRockWorks As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RockWorks")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlGMS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GMS")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlExportReferenceValues As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Export Reference Values")
        Dim tlMRUWorkspace As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open.Workspace")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlFileOpen As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File.Open")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlFileOpenWorkspace As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open.Workspace")
        Dim tlOpenDataset As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open.Dataset")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlConfigureCurrentDB As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Configure Current Database")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlPreferences As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View.Preferences")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlDataTables As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Tables")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlViews As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Views")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlReferenceTables As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reference Tables")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlRegister As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Register")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlAppHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim lvlSave As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Save")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim lvlSaveWorkspace As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save.Workspace")
        Dim tlSaveWorkspace As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save.Workspace")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlMRUList As Infragistics.Win.UltraWinToolbars.ListTool = New Infragistics.Win.UltraWinToolbars.ListTool("File.MRUList")
        Dim lvlImport As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Import")
        Dim lvlImportDataDeliverable As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Deliverable")
        Dim lvlImportDDE As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Deliverable Express")
        Dim lvlImportEQuIS3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EQuIS 3.x Database")
        Dim tlImport As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Deliverable")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlEQuIS3Database As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EQuIS 3.x Database")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim lvlExport As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Export")
        Dim lvlExportReferenceValues As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Export Reference Values")
        Dim tlEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Edit")
        Dim tlEditActionLevels As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.ActionLevels")
        Dim tlEditGroups As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Groups")
        Dim tlEditReports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Reports")
        Dim tlEditFiles As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Files")
        Dim tlEDDGroups As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Groups")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlWorkspaces As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Workspace", "")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlLimnology As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Limnology", "")
        Dim tlMain As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Main", "")
        Dim tlStandard As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Standard", "")
        Dim tlLithoEditor As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Geology.Lithology")
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlGeology As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Geology", "")
        Dim tlActionLevels As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.ActionLevels")
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlConfigureForms As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Workspace.Forms")
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlDumpStat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DUMPStat")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlReports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Reports")
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim lvlFavorites As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Favorites")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlDatabaseReports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reports")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlEVSTransport As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EVS")
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlArcMap As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ArcMap")
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlArcScene As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ArcScene")
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlGINT As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("gINT")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlExpressProgram As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Deliverable Express")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlGWVStat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("GWV")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlCarStat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CARStat")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlFiles As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit.Files")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlADR As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ADR")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlWinLoG As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("WinLoG")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlSPM As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SPM")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlAquaChem As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AquaChem")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlEnviroInsite As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EnviroInsite")
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlImportBelvaTro As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import.BelvaTro")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlImportHydrolab As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import.Hydrolab")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlImportLicor As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import.Licor")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlImportRussGrab As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import.RUSS")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlLimnoEvent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.EventData")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlBurns As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.Burns")
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlSampleList As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.SampleList")
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlAnnual As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.AnnualAverages")
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlTrendAnalysis As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Trend.Analysis")
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlMonthly As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.MonthlyAverages")
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlHVOD As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.HVOD")
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlGoogleEarthIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Google Earth Isopleth")
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlCarlson As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.Carlson")
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Surfer.Isopleth")
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlExcelIsopleth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Excel.Isopleth")
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim tlLakeResults As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Report.LakeResults")
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("5c973131-5ec0-471a-91c1-e6b17622bf3f"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("7b11a577-647a-4487-8ff6-172b698f6ef6"), System.Guid.Empty, -1, New System.Guid("5c973131-5ec0-471a-91c1-e6b17622bf3f"), -1)
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Main")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Workspace")
        Dim UltraToolbar4 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Limnology")
        Dim UltraToolbar5 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Geology")
        Me.WorkspacePanel = New System.Windows.Forms.Panel
        Me.WorkspaceExplorer = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.sbMain = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.toolbarManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.imgToolbarLarge = New System.Windows.Forms.ImageList(Me.components)
        Me._Form_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Form_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Form_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Form_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.dockManager = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._FormUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._FormUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._FormUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._FormUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._FormAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.tabbedMdiManager = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.imageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.WorkspacePanel.SuspendLayout()
        CType(Me.WorkspaceExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabbedMdiManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WindowDockingArea1.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        Me.SuspendLayout()
        '
        'helpProvider
        '
        resources.ApplyResources(Me.helpProvider, "helpProvider")
        '
        'WorkspacePanel
        '
        Me.WorkspacePanel.Controls.Add(Me.WorkspaceExplorer)
        resources.ApplyResources(Me.WorkspacePanel, "WorkspacePanel")
        Me.WorkspacePanel.Name = "WorkspacePanel"
        Me.helpProvider.SetShowHelp(Me.WorkspacePanel, CType(resources.GetObject("WorkspacePanel.ShowHelp"), Boolean))
        '
        'WorkspaceExplorer
        '
        resources.ApplyResources(Me.WorkspaceExplorer, "WorkspaceExplorer")
        Me.WorkspaceExplorer.Margins.Bottom = 0
        Me.WorkspaceExplorer.Margins.Left = 0
        Me.WorkspaceExplorer.Margins.Right = 0
        Me.WorkspaceExplorer.Margins.Top = 0
        Me.WorkspaceExplorer.Name = "WorkspaceExplorer"
        Me.helpProvider.SetShowHelp(Me.WorkspaceExplorer, CType(resources.GetObject("WorkspaceExplorer.ShowHelp"), Boolean))
        Me.WorkspaceExplorer.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.VisualStudio2005
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolbar.Images.SetKeyName(0, "")
        Me.imgToolbar.Images.SetKeyName(1, "")
        Me.imgToolbar.Images.SetKeyName(2, "")
        Me.imgToolbar.Images.SetKeyName(3, "")
        Me.imgToolbar.Images.SetKeyName(4, "")
        Me.imgToolbar.Images.SetKeyName(5, "")
        Me.imgToolbar.Images.SetKeyName(6, "")
        Me.imgToolbar.Images.SetKeyName(7, "")
        Me.imgToolbar.Images.SetKeyName(8, "")
        Me.imgToolbar.Images.SetKeyName(9, "")
        Me.imgToolbar.Images.SetKeyName(10, "")
        Me.imgToolbar.Images.SetKeyName(11, "")
        Me.imgToolbar.Images.SetKeyName(12, "")
        Me.imgToolbar.Images.SetKeyName(13, "")
        Me.imgToolbar.Images.SetKeyName(14, "")
        Me.imgToolbar.Images.SetKeyName(15, "")
        Me.imgToolbar.Images.SetKeyName(16, "")
        Me.imgToolbar.Images.SetKeyName(17, "")
        Me.imgToolbar.Images.SetKeyName(18, "")
        Me.imgToolbar.Images.SetKeyName(19, "")
        Me.imgToolbar.Images.SetKeyName(20, "")
        Me.imgToolbar.Images.SetKeyName(21, "")
        Me.imgToolbar.Images.SetKeyName(22, "")
        Me.imgToolbar.Images.SetKeyName(23, "")
        Me.imgToolbar.Images.SetKeyName(24, "")
        Me.imgToolbar.Images.SetKeyName(25, "")
        Me.imgToolbar.Images.SetKeyName(26, "")
        Me.imgToolbar.Images.SetKeyName(27, "")
        Me.imgToolbar.Images.SetKeyName(28, "")
        Me.imgToolbar.Images.SetKeyName(29, "")
        Me.imgToolbar.Images.SetKeyName(30, "")
        Me.imgToolbar.Images.SetKeyName(31, "")
        Me.imgToolbar.Images.SetKeyName(32, "")
        Me.imgToolbar.Images.SetKeyName(33, "")
        Me.imgToolbar.Images.SetKeyName(34, "")
        Me.imgToolbar.Images.SetKeyName(35, "")
        Me.imgToolbar.Images.SetKeyName(36, "")
        Me.imgToolbar.Images.SetKeyName(37, "")
        Me.imgToolbar.Images.SetKeyName(38, "")
        Me.imgToolbar.Images.SetKeyName(39, "")
        Me.imgToolbar.Images.SetKeyName(40, "")
        Me.imgToolbar.Images.SetKeyName(41, "")
        Me.imgToolbar.Images.SetKeyName(42, "")
        Me.imgToolbar.Images.SetKeyName(43, "")
        Me.imgToolbar.Images.SetKeyName(44, "")
        Me.imgToolbar.Images.SetKeyName(45, "")
        Me.imgToolbar.Images.SetKeyName(46, "")
        Me.imgToolbar.Images.SetKeyName(47, "")
        Me.imgToolbar.Images.SetKeyName(48, "")
        Me.imgToolbar.Images.SetKeyName(49, "Oracle.ico")
        Me.imgToolbar.Images.SetKeyName(50, "Microsoft_16x16.png")
        Me.imgToolbar.Images.SetKeyName(51, "EQ5_16x16.ico")
        Me.imgToolbar.Images.SetKeyName(52, "AquaChem_32x32.ico")
        '
        'sbMain
        '
        Me.sbMain.ImageList = Me.imgToolbar
        resources.ApplyResources(Me.sbMain, "sbMain")
        Me.sbMain.Name = "sbMain"
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        StatusBarPanel1.Appearance = Appearance1
        StatusBarPanel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        StatusBarPanel1.MinWidth = 100
        StatusBarPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        resources.ApplyResources(StatusBarPanel1, "UltraStatusPanel1")
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        StatusBarPanel2.Appearance = Appearance2
        StatusBarPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        StatusBarPanel2.MinWidth = 100
        StatusBarPanel2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        resources.ApplyResources(StatusBarPanel2, "UltraStatusPanel2")
        resources.ApplyResources(Appearance3, "Appearance3")
        Appearance3.ForceApplyResources = ""
        StatusBarPanel3.Appearance = Appearance3
        StatusBarPanel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        StatusBarPanel3.Enabled = False
        StatusBarPanel3.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        Me.sbMain.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {StatusBarPanel1, StatusBarPanel2, StatusBarPanel3})
        Me.helpProvider.SetShowHelp(Me.sbMain, CType(resources.GetObject("sbMain.ShowHelp"), Boolean))
        Me.sbMain.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'toolbarManager
        '
        Me.toolbarManager.DesignerFlags = 1
        Me.toolbarManager.DockWithinContainer = Me
        Me.toolbarManager.DockWithinContainerBaseType = GetType(SyreRa.Common.Forms.Form)
        Me.toolbarManager.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.RoundedFullApp
        Me.toolbarManager.ImageListLarge = Me.imgToolbarLarge
        Me.toolbarManager.ImageListSmall = Me.imgToolbar
        Me.toolbarManager.ImageSizeLarge = New System.Drawing.Size(48, 48)
        Me.toolbarManager.IsGlassSupported = False
        Me.toolbarManager.Office2007UICompatibility = False
        Me.toolbarManager.Ribbon.ApplicationMenu.FooterToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlMenuAbout, tlMenuPreferences, tlMenuExit})
        Me.toolbarManager.Ribbon.ApplicationMenu.FooterToolbar.Settings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        tlMenuOpen.InstanceProps.IsFirstInGroup = True
        tlMenuConfig.InstanceProps.IsFirstInGroup = True
        Me.toolbarManager.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlMenuLogin, tlMenuOpen, tlMenuSave, tlMenuConfig, tlMenuRegister})
        Me.toolbarManager.Ribbon.ApplicationMenu.ToolTipText = resources.GetString("toolbarManager.Ribbon.ApplicationMenu.ToolTipText")
        Me.toolbarManager.Ribbon.ApplicationMenuButtonImage = CType(resources.GetObject("toolbarManager.Ribbon.ApplicationMenuButtonImage"), System.Drawing.Image)
        resources.ApplyResources(RibbonTab1, "RibbonTab1")
        resources.ApplyResources(RibbonGroup1, "RibbonGroup1")
        RibbonGroup1.LayoutDirection = Infragistics.Win.UltraWinToolbars.RibbonGroupToolLayoutDirection.Vertical
        RibbonGroup1.PreferredToolSize = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlRibbonImport})
        resources.ApplyResources(RibbonGroup2, "RibbonGroup2")
        tlRibbonActionLevels.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonGroups.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlRibbonActionLevels, tlRibbonGroups})
        resources.ApplyResources(RibbonGroup3, "RibbonGroup3")
        RibbonGroup3.LayoutDirection = Infragistics.Win.UltraWinToolbars.RibbonGroupToolLayoutDirection.Vertical
        RibbonGroup3.PreferredToolSize = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlRibbonRefData, tlRibbonDataTables, tlRibbonViews, tlRibbonReports})
        resources.ApplyResources(RibbonGroup4, "RibbonGroup4")
        RibbonGroup4.LayoutDirection = Infragistics.Win.UltraWinToolbars.RibbonGroupToolLayoutDirection.Vertical
        RibbonGroup4.PreferredToolSize = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonLimnoEvent.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonLimnoEvent.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonLimnoIsopleth.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonLimnoIsopleth.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonIsopleth.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonIsopleth.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonExcelIsopleth.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonExcelIsopleth.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonGoogleEarthIsopleth.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonGoogleEarthIsopleth.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonVerticalProfile.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonVerticalProfile.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonTrendAnalysis.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonTrendAnalysis.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlRibbonLimnoEvent, tlRibbonLimnoIsopleth, tlRibbonIsopleth, tlRibbonExcelIsopleth, tlRibbonGoogleEarthIsopleth, tlRibbonVerticalProfile, tlRibbonTrendAnalysis})
        resources.ApplyResources(RibbonGroup5, "RibbonGroup5")
        tlRibbonLakeResults.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonSampleList.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonAnnual.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonMonthly.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonBurns.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonCarlson.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        tlRibbonHVOD.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlRibbonLakeResults, tlRibbonSampleList, tlRibbonAnnual, tlRibbonMonthly, tlRibbonBurns, tlRibbonCarlson, tlRibbonHVOD})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1, RibbonGroup2, RibbonGroup3, RibbonGroup4, RibbonGroup5})
        Me.toolbarManager.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1})
        Me.toolbarManager.Ribbon.QuickAccessToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlQATLogin, tlQATFavorites})
        Me.toolbarManager.Ribbon.TabItemToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlTabHelp})
        Me.toolbarManager.Ribbon.Visible = True
        Me.toolbarManager.ShowFullMenusDelay = 500
        Me.toolbarManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        tlAppFile.Settings.IsSideStripVisible = Infragistics.Win.DefaultableBoolean.[True]
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.Navy
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        resources.ApplyResources(Appearance4.FontData, "Appearance4.FontData")
        resources.ApplyResources(Appearance4, "Appearance4")
        Appearance4.ForceApplyResources = "FontData|"
        tlAppFile.Settings.SideStripAppearance = Appearance4
        resources.ApplyResources(tlAppFile.Settings, "PopupMenuTool5.Settings")
        resources.ApplyResources(tlAppFile.SharedPropsInternal, "PopupMenuTool5.SharedPropsInternal")
        tlAppFileNew.InstanceProps.IsFirstInGroup = True
        tlAppFileImport.InstanceProps.IsFirstInGroup = True
        tlAppFileExport.InstanceProps.IsFirstInGroup = True
        tlAppFileConfigure.InstanceProps.IsFirstInGroup = True
        tlAppFileRegister.InstanceProps.IsFirstInGroup = True
        tlAppFileExit.InstanceProps.IsFirstInGroup = True
        tlAppFile.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlAppFileLogin, tlAppFileNew, tlAppFileOpen, tlAppFileSave, tlAppFileImport, tlAppFileExport, tlAppFileConfigure, tlAppFileRegister, tlAppFileMRUList, tlAppFileExit})
        tlAppFile.ForceApplyResources = "Settings|SharedPropsInternal"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        resources.ApplyResources(Appearance5.FontData, "Appearance5.FontData")
        resources.ApplyResources(Appearance5, "Appearance5")
        Appearance5.ForceApplyResources = "FontData|"
        tlAppExit.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        resources.ApplyResources(tlAppExit.SharedPropsInternal, "ButtonTool41.SharedPropsInternal")
        tlAppExit.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        tlAppExit.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.AltF4
        tlAppExit.ForceApplyResources = "SharedPropsInternal"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        resources.ApplyResources(Appearance6.FontData, "Appearance6.FontData")
        resources.ApplyResources(Appearance6, "Appearance6")
        Appearance6.ForceApplyResources = "FontData|"
        tlAppAbout.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        resources.ApplyResources(tlAppAbout.SharedPropsInternal, "ButtonTool42.SharedPropsInternal")
        tlAppAbout.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        tlAppAbout.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        tlAppAbout.ForceApplyResources = "SharedPropsInternal"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        resources.ApplyResources(Appearance7.FontData, "Appearance7.FontData")
        resources.ApplyResources(Appearance7, "Appearance7")
        Appearance7.ForceApplyResources = "FontData|"
        tlLogin.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        resources.ApplyResources(Appearance8.FontData, "Appearance8.FontData")
        resources.ApplyResources(Appearance8, "Appearance8")
        Appearance8.ForceApplyResources = "FontData|"
        tlLogin.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        resources.ApplyResources(tlLogin.SharedPropsInternal, "ButtonTool43.SharedPropsInternal")
        tlLogin.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        tlLogin.ForceApplyResources = "SharedPropsInternal"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        resources.ApplyResources(Appearance9.FontData, "Appearance9.FontData")
        resources.ApplyResources(Appearance9, "Appearance9")
        Appearance9.ForceApplyResources = "FontData|"
        tlNewDatabase.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = 10
        resources.ApplyResources(Appearance10.FontData, "Appearance10.FontData")
        resources.ApplyResources(Appearance10, "Appearance10")
        Appearance10.ForceApplyResources = "FontData|"
        tlNewDatabase.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        resources.ApplyResources(tlNewDatabase.SharedPropsInternal, "ButtonTool44.SharedPropsInternal")
        tlNewDatabase.ForceApplyResources = "SharedPropsInternal"
        Appearance11.Image = 5
        resources.ApplyResources(Appearance11.FontData, "Appearance11.FontData")
        resources.ApplyResources(Appearance11, "Appearance11")
        Appearance11.ForceApplyResources = "FontData|"
        tlOpenDatabase.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        resources.ApplyResources(tlOpenDatabase.SharedPropsInternal, "ButtonTool45.SharedPropsInternal")
        tlOpenDatabase.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlOpenDatabase.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
        tlOpenDatabase.ForceApplyResources = "SharedPropsInternal"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        resources.ApplyResources(Appearance12.FontData, "Appearance12.FontData")
        resources.ApplyResources(Appearance12, "Appearance12")
        Appearance12.ForceApplyResources = "FontData|"
        tlConfigTree.SharedPropsInternal.AppearancesLarge.Appearance = Appearance12
        resources.ApplyResources(tlConfigTree.SharedPropsInternal, "PopupMenuTool11.SharedPropsInternal")
        tlConfigTreeDatabases.InstanceProps.IsFirstInGroup = True
        tlConfigTree.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlConfigTreeNew, tlConfigTreeDatabases, tlConfigTreeUsers})
        tlConfigTree.ForceApplyResources = "SharedPropsInternal"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        resources.ApplyResources(Appearance13.FontData, "Appearance13.FontData")
        resources.ApplyResources(Appearance13, "Appearance13")
        Appearance13.ForceApplyResources = "FontData|"
        tlConfigureConnections.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = 4
        resources.ApplyResources(Appearance14.FontData, "Appearance14.FontData")
        resources.ApplyResources(Appearance14, "Appearance14")
        Appearance14.ForceApplyResources = "FontData|"
        tlConfigureConnections.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        resources.ApplyResources(tlConfigureConnections.SharedPropsInternal, "ButtonTool49.SharedPropsInternal")
        tlConfigureConnections.ForceApplyResources = "SharedPropsInternal"
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        resources.ApplyResources(Appearance15.FontData, "Appearance15.FontData")
        resources.ApplyResources(Appearance15, "Appearance15")
        Appearance15.ForceApplyResources = "FontData|"
        tlConfigureUsers.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = 3
        resources.ApplyResources(Appearance16.FontData, "Appearance16.FontData")
        resources.ApplyResources(Appearance16, "Appearance16")
        Appearance16.ForceApplyResources = "FontData|"
        tlConfigureUsers.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        resources.ApplyResources(tlConfigureUsers.SharedPropsInternal, "ButtonTool50.SharedPropsInternal")
        tlConfigureUsers.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(viewMenu.SharedPropsInternal, "PopupMenuTool12.SharedPropsInternal")
        viewMenuToolbars.InstanceProps.IsFirstInGroup = True
        tlOption.InstanceProps.IsFirstInGroup = True
        viewMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {viewMenuToolbars, viewMenuInterfaces, tlOption})
        viewMenu.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tools.SharedPropsInternal, "PopupMenuTool15.SharedPropsInternal")
        tools.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tlMigrate.SharedPropsInternal, "ButtonTool52.SharedPropsInternal")
        tlMigrate.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(toolbars.SharedPropsInternal, "PopupMenuTool16.SharedPropsInternal")
        tlToolbarGeology.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        tlToolbarLimnology.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        tlToolbarStandard.Checked = True
        tlToolbarStandard.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        tlToolbarWorkspace.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        toolbars.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlToolbarGeology, tlToolbarLimnology, tlToolbarStandard, tlToolbarWorkspace})
        toolbars.ForceApplyResources = "SharedPropsInternal"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        resources.ApplyResources(Appearance17.FontData, "Appearance17.FontData")
        resources.ApplyResources(Appearance17, "Appearance17")
        Appearance17.ForceApplyResources = "FontData|"
        tlLimnoIsopleth.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = 17
        resources.ApplyResources(Appearance18.FontData, "Appearance18.FontData")
        resources.ApplyResources(Appearance18, "Appearance18")
        Appearance18.ForceApplyResources = "FontData|"
        tlLimnoIsopleth.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        resources.ApplyResources(tlLimnoIsopleth.SharedPropsInternal, "ButtonTool53.SharedPropsInternal")
        tlLimnoIsopleth.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlLimnoIsopleth.ForceApplyResources = "SharedPropsInternal"
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        resources.ApplyResources(Appearance19.FontData, "Appearance19.FontData")
        resources.ApplyResources(Appearance19, "Appearance19")
        Appearance19.ForceApplyResources = "FontData|"
        tlVerticalProfile.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = 16
        resources.ApplyResources(Appearance20.FontData, "Appearance20.FontData")
        resources.ApplyResources(Appearance20, "Appearance20")
        Appearance20.ForceApplyResources = "FontData|"
        tlVerticalProfile.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        resources.ApplyResources(tlVerticalProfile.SharedPropsInternal, "ButtonTool54.SharedPropsInternal")
        tlVerticalProfile.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlVerticalProfile.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tlInterfaces.SharedPropsInternal, "PopupMenuTool17.SharedPropsInternal")
        tlInterfacesDUMPStat.InstanceProps.IsFirstInGroup = True
        tlInterfacesCARStat.InstanceProps.IsFirstInGroup = True
        tlInterfaces.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlInterfacesADR, tlInterfacesLogPlot, tlInterfacesRockWorks, tlInterfacesGMS, tlInterfacesEVS, tlInterfacesGINT, tlInterfacesDUMPStat, tlInterfacesCARStat, tlInterfacesArcMap, tlInterfacesArcScene})
        tlInterfaces.ForceApplyResources = "SharedPropsInternal"
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        resources.ApplyResources(Appearance21.FontData, "Appearance21.FontData")
        resources.ApplyResources(Appearance21, "Appearance21")
        Appearance21.ForceApplyResources = "FontData|"
        tlLogPlot.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance21
        Appearance22.Image = 21
        resources.ApplyResources(Appearance22.FontData, "Appearance22.FontData")
        resources.ApplyResources(Appearance22, "Appearance22")
        Appearance22.ForceApplyResources = "FontData|"
        tlLogPlot.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        resources.ApplyResources(tlLogPlot.SharedPropsInternal, "ButtonTool65.SharedPropsInternal")
        tlLogPlot.ForceApplyResources = "SharedPropsInternal"
        Appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        resources.ApplyResources(Appearance23.FontData, "Appearance23.FontData")
        resources.ApplyResources(Appearance23, "Appearance23")
        Appearance23.ForceApplyResources = "FontData|"
        tlRockWorks.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance23
        Appearance24.Image = 19
        resources.ApplyResources(Appearance24.FontData, "Appearance24.FontData")
        resources.ApplyResources(Appearance24, "Appearance24")
        Appearance24.ForceApplyResources = "FontData|"
        tlRockWorks.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        resources.ApplyResources(tlRockWorks.SharedPropsInternal, "ButtonTool66.SharedPropsInternal")
        tlRockWorks.ForceApplyResources = "SharedPropsInternal"
        Appearance25.Image = CType(resources.GetObject("Appearance25.Image"), Object)
        resources.ApplyResources(Appearance25.FontData, "Appearance25.FontData")
        resources.ApplyResources(Appearance25, "Appearance25")
        Appearance25.ForceApplyResources = "FontData|"
        tlGMS.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance25
        Appearance26.Image = 20
        resources.ApplyResources(Appearance26.FontData, "Appearance26.FontData")
        resources.ApplyResources(Appearance26, "Appearance26")
        Appearance26.ForceApplyResources = "FontData|"
        tlGMS.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        resources.ApplyResources(tlGMS.SharedPropsInternal, "ButtonTool67.SharedPropsInternal")
        tlGMS.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        tlGMS.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tlExportReferenceValues.SharedPropsInternal, "ButtonTool68.SharedPropsInternal")
        tlExportReferenceValues.ForceApplyResources = "SharedPropsInternal"
        Appearance27.Image = CType(resources.GetObject("Appearance27.Image"), Object)
        resources.ApplyResources(Appearance27.FontData, "Appearance27.FontData")
        resources.ApplyResources(Appearance27, "Appearance27")
        Appearance27.ForceApplyResources = "FontData|"
        tlMRUWorkspace.SharedPropsInternal.AppearancesLarge.Appearance = Appearance27
        Appearance28.Image = 35
        resources.ApplyResources(Appearance28.FontData, "Appearance28.FontData")
        resources.ApplyResources(Appearance28, "Appearance28")
        Appearance28.ForceApplyResources = "FontData|"
        tlMRUWorkspace.SharedPropsInternal.AppearancesSmall.Appearance = Appearance28
        resources.ApplyResources(tlMRUWorkspace.SharedPropsInternal, "ButtonTool69.SharedPropsInternal")
        tlMRUWorkspace.ForceApplyResources = "SharedPropsInternal"
        Appearance29.Image = CType(resources.GetObject("Appearance29.Image"), Object)
        resources.ApplyResources(Appearance29.FontData, "Appearance29.FontData")
        resources.ApplyResources(Appearance29, "Appearance29")
        Appearance29.ForceApplyResources = "FontData|"
        tlFileOpen.SharedPropsInternal.AppearancesLarge.Appearance = Appearance29
        Appearance30.Image = CType(resources.GetObject("Appearance30.Image"), Object)
        resources.ApplyResources(Appearance30.FontData, "Appearance30.FontData")
        resources.ApplyResources(Appearance30, "Appearance30")
        Appearance30.ForceApplyResources = "FontData|"
        tlFileOpen.SharedPropsInternal.AppearancesSmall.Appearance = Appearance30
        resources.ApplyResources(tlFileOpen.SharedPropsInternal, "PopupMenuTool18.SharedPropsInternal")
        tlFileOpen.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlFileOpenWorkspace})
        tlFileOpen.ForceApplyResources = "SharedPropsInternal"
        Appearance31.Image = 22
        resources.ApplyResources(Appearance31.FontData, "Appearance31.FontData")
        resources.ApplyResources(Appearance31, "Appearance31")
        Appearance31.ForceApplyResources = "FontData|"
        tlOpenDataset.SharedPropsInternal.AppearancesSmall.Appearance = Appearance31
        resources.ApplyResources(tlOpenDataset.SharedPropsInternal, "ButtonTool71.SharedPropsInternal")
        tlOpenDataset.ForceApplyResources = "SharedPropsInternal"
        Appearance32.Image = 14
        resources.ApplyResources(Appearance32.FontData, "Appearance32.FontData")
        resources.ApplyResources(Appearance32, "Appearance32")
        Appearance32.ForceApplyResources = "FontData|"
        tlConfigureCurrentDB.SharedPropsInternal.AppearancesSmall.Appearance = Appearance32
        resources.ApplyResources(tlConfigureCurrentDB.SharedPropsInternal, "ButtonTool72.SharedPropsInternal")
        tlConfigureCurrentDB.SharedPropsInternal.Enabled = False
        tlConfigureCurrentDB.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        tlConfigureCurrentDB.SharedPropsInternal.Visible = False
        tlConfigureCurrentDB.ForceApplyResources = "SharedPropsInternal"
        Appearance33.Image = CType(resources.GetObject("Appearance33.Image"), Object)
        resources.ApplyResources(Appearance33.FontData, "Appearance33.FontData")
        resources.ApplyResources(Appearance33, "Appearance33")
        Appearance33.ForceApplyResources = "FontData|"
        tlPreferences.SharedPropsInternal.AppearancesSmall.Appearance = Appearance33
        resources.ApplyResources(tlPreferences.SharedPropsInternal, "ButtonTool73.SharedPropsInternal")
        tlPreferences.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        tlPreferences.ForceApplyResources = "SharedPropsInternal"
        Appearance34.Image = CType(resources.GetObject("Appearance34.Image"), Object)
        resources.ApplyResources(Appearance34.FontData, "Appearance34.FontData")
        resources.ApplyResources(Appearance34, "Appearance34")
        Appearance34.ForceApplyResources = "FontData|"
        tlDataTables.SharedPropsInternal.AppearancesLarge.Appearance = Appearance34
        Appearance35.Image = 23
        resources.ApplyResources(Appearance35.FontData, "Appearance35.FontData")
        resources.ApplyResources(Appearance35, "Appearance35")
        Appearance35.ForceApplyResources = "FontData|"
        tlDataTables.SharedPropsInternal.AppearancesSmall.Appearance = Appearance35
        resources.ApplyResources(tlDataTables.SharedPropsInternal, "ButtonTool74.SharedPropsInternal")
        tlDataTables.ForceApplyResources = "SharedPropsInternal"
        Appearance36.Image = CType(resources.GetObject("Appearance36.Image"), Object)
        resources.ApplyResources(Appearance36.FontData, "Appearance36.FontData")
        resources.ApplyResources(Appearance36, "Appearance36")
        Appearance36.ForceApplyResources = "FontData|"
        tlViews.SharedPropsInternal.AppearancesLarge.Appearance = Appearance36
        Appearance37.Image = 24
        resources.ApplyResources(Appearance37.FontData, "Appearance37.FontData")
        resources.ApplyResources(Appearance37, "Appearance37")
        Appearance37.ForceApplyResources = "FontData|"
        tlViews.SharedPropsInternal.AppearancesSmall.Appearance = Appearance37
        resources.ApplyResources(tlViews.SharedPropsInternal, "ButtonTool75.SharedPropsInternal")
        tlViews.ForceApplyResources = "SharedPropsInternal"
        Appearance38.Image = CType(resources.GetObject("Appearance38.Image"), Object)
        resources.ApplyResources(Appearance38.FontData, "Appearance38.FontData")
        resources.ApplyResources(Appearance38, "Appearance38")
        Appearance38.ForceApplyResources = "FontData|"
        tlReferenceTables.SharedPropsInternal.AppearancesLarge.Appearance = Appearance38
        Appearance39.Image = 25
        resources.ApplyResources(Appearance39.FontData, "Appearance39.FontData")
        resources.ApplyResources(Appearance39, "Appearance39")
        Appearance39.ForceApplyResources = "FontData|"
        tlReferenceTables.SharedPropsInternal.AppearancesSmall.Appearance = Appearance39
        resources.ApplyResources(tlReferenceTables.SharedPropsInternal, "ButtonTool76.SharedPropsInternal")
        tlReferenceTables.ForceApplyResources = "SharedPropsInternal"
        Appearance40.Image = CType(resources.GetObject("Appearance40.Image"), Object)
        resources.ApplyResources(Appearance40.FontData, "Appearance40.FontData")
        resources.ApplyResources(Appearance40, "Appearance40")
        Appearance40.ForceApplyResources = "FontData|"
        tlRegister.SharedPropsInternal.AppearancesLarge.Appearance = Appearance40
        Appearance41.Image = 27
        resources.ApplyResources(Appearance41.FontData, "Appearance41.FontData")
        resources.ApplyResources(Appearance41, "Appearance41")
        Appearance41.ForceApplyResources = "FontData|"
        tlRegister.SharedPropsInternal.AppearancesSmall.Appearance = Appearance41
        resources.ApplyResources(tlRegister.SharedPropsInternal, "ButtonTool77.SharedPropsInternal")
        tlRegister.ForceApplyResources = "SharedPropsInternal"
        Appearance42.Image = 9
        resources.ApplyResources(Appearance42.FontData, "Appearance42.FontData")
        resources.ApplyResources(Appearance42, "Appearance42")
        Appearance42.ForceApplyResources = "FontData|"
        tlAppHelp.SharedPropsInternal.AppearancesSmall.Appearance = Appearance42
        resources.ApplyResources(tlAppHelp.SharedPropsInternal, "ButtonTool78.SharedPropsInternal")
        tlAppHelp.ForceApplyResources = "SharedPropsInternal"
        Appearance43.Image = CType(resources.GetObject("Appearance43.Image"), Object)
        resources.ApplyResources(Appearance43.FontData, "Appearance43.FontData")
        resources.ApplyResources(Appearance43, "Appearance43")
        Appearance43.ForceApplyResources = "FontData|"
        lvlSave.SharedPropsInternal.AppearancesLarge.Appearance = Appearance43
        Appearance44.Image = CType(resources.GetObject("Appearance44.Image"), Object)
        resources.ApplyResources(Appearance44.FontData, "Appearance44.FontData")
        resources.ApplyResources(Appearance44, "Appearance44")
        Appearance44.ForceApplyResources = "FontData|"
        lvlSave.SharedPropsInternal.AppearancesSmall.Appearance = Appearance44
        resources.ApplyResources(lvlSave.SharedPropsInternal, "PopupMenuTool19.SharedPropsInternal")
        lvlSave.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {lvlSaveWorkspace})
        lvlSave.ForceApplyResources = "SharedPropsInternal"
        Appearance45.Image = CType(resources.GetObject("Appearance45.Image"), Object)
        resources.ApplyResources(Appearance45.FontData, "Appearance45.FontData")
        resources.ApplyResources(Appearance45, "Appearance45")
        Appearance45.ForceApplyResources = "FontData|"
        tlSaveWorkspace.SharedPropsInternal.AppearancesLarge.Appearance = Appearance45
        resources.ApplyResources(tlSaveWorkspace.SharedPropsInternal, "ButtonTool80.SharedPropsInternal")
        tlSaveWorkspace.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tlMRUList.SharedPropsInternal, "ListTool2.SharedPropsInternal")
        tlMRUList.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(lvlImport.SharedPropsInternal, "PopupMenuTool20.SharedPropsInternal")
        lvlImportEQuIS3.InstanceProps.IsFirstInGroup = True
        lvlImport.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {lvlImportDataDeliverable, lvlImportDDE, lvlImportEQuIS3})
        lvlImport.ForceApplyResources = "SharedPropsInternal"
        Appearance46.Image = CType(resources.GetObject("Appearance46.Image"), Object)
        resources.ApplyResources(Appearance46.FontData, "Appearance46.FontData")
        resources.ApplyResources(Appearance46, "Appearance46")
        Appearance46.ForceApplyResources = "FontData|"
        tlImport.SharedPropsInternal.AppearancesLarge.Appearance = Appearance46
        Appearance47.Image = CType(resources.GetObject("Appearance47.Image"), Object)
        resources.ApplyResources(Appearance47.FontData, "Appearance47.FontData")
        resources.ApplyResources(Appearance47, "Appearance47")
        Appearance47.ForceApplyResources = "FontData|"
        tlImport.SharedPropsInternal.AppearancesSmall.Appearance = Appearance47
        resources.ApplyResources(tlImport.SharedPropsInternal, "ButtonTool84.SharedPropsInternal")
        tlImport.ForceApplyResources = "SharedPropsInternal"
        Appearance48.Image = CType(resources.GetObject("Appearance48.Image"), Object)
        resources.ApplyResources(Appearance48.FontData, "Appearance48.FontData")
        resources.ApplyResources(Appearance48, "Appearance48")
        Appearance48.ForceApplyResources = "FontData|"
        tlEQuIS3Database.SharedPropsInternal.AppearancesLarge.Appearance = Appearance48
        resources.ApplyResources(tlEQuIS3Database.SharedPropsInternal, "ButtonTool85.SharedPropsInternal")
        tlEQuIS3Database.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(lvlExport.SharedPropsInternal, "PopupMenuTool21.SharedPropsInternal")
        lvlExport.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {lvlExportReferenceValues})
        lvlExport.ForceApplyResources = "SharedPropsInternal"
        resources.ApplyResources(tlEdit.SharedPropsInternal, "PopupMenuTool22.SharedPropsInternal")
        tlEditGroups.InstanceProps.IsFirstInGroup = True
        tlEdit.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlEditActionLevels, tlEditGroups, tlEditReports, tlEditFiles})
        tlEdit.ForceApplyResources = "SharedPropsInternal"
        Appearance49.Image = CType(resources.GetObject("Appearance49.Image"), Object)
        resources.ApplyResources(Appearance49.FontData, "Appearance49.FontData")
        resources.ApplyResources(Appearance49, "Appearance49")
        Appearance49.ForceApplyResources = "FontData|"
        tlEDDGroups.SharedPropsInternal.AppearancesLarge.Appearance = Appearance49
        Appearance50.Image = 34
        resources.ApplyResources(Appearance50.FontData, "Appearance50.FontData")
        resources.ApplyResources(Appearance50, "Appearance50")
        Appearance50.ForceApplyResources = "FontData|"
        tlEDDGroups.SharedPropsInternal.AppearancesSmall.Appearance = Appearance50
        resources.ApplyResources(tlEDDGroups.SharedPropsInternal, "ButtonTool91.SharedPropsInternal")
        tlEDDGroups.ForceApplyResources = "SharedPropsInternal"
        tlWorkspaces.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        Appearance51.Image = CType(resources.GetObject("Appearance51.Image"), Object)
        resources.ApplyResources(Appearance51.FontData, "Appearance51.FontData")
        resources.ApplyResources(Appearance51, "Appearance51")
        Appearance51.ForceApplyResources = "FontData|"
        tlWorkspaces.SharedPropsInternal.AppearancesLarge.Appearance = Appearance51
        resources.ApplyResources(tlWorkspaces.SharedPropsInternal, "StateButtonTool5.SharedPropsInternal")
        tlWorkspaces.ForceApplyResources = "SharedPropsInternal"
        tlLimnology.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        resources.ApplyResources(tlLimnology.SharedPropsInternal, "StateButtonTool6.SharedPropsInternal")
        tlLimnology.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        tlLimnology.ForceApplyResources = "SharedPropsInternal"
        tlMain.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        resources.ApplyResources(tlMain.SharedPropsInternal, "StateButtonTool7.SharedPropsInternal")
        tlMain.ForceApplyResources = "SharedPropsInternal"
        tlStandard.Checked = True
        tlStandard.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        resources.ApplyResources(tlStandard.SharedPropsInternal, "StateButtonTool8.SharedPropsInternal")
        tlStandard.ForceApplyResources = "SharedPropsInternal"
        Appearance52.Image = CType(resources.GetObject("Appearance52.Image"), Object)
        resources.ApplyResources(Appearance52.FontData, "Appearance52.FontData")
        resources.ApplyResources(Appearance52, "Appearance52")
        Appearance52.ForceApplyResources = "FontData|"
        tlLithoEditor.SharedPropsInternal.AppearancesLarge.Appearance = Appearance52
        Appearance53.Image = 36
        resources.ApplyResources(Appearance53.FontData, "Appearance53.FontData")
        resources.ApplyResources(Appearance53, "Appearance53")
        Appearance53.ForceApplyResources = "FontData|"
        tlLithoEditor.SharedPropsInternal.AppearancesSmall.Appearance = Appearance53
        resources.ApplyResources(tlLithoEditor.SharedPropsInternal, "ButtonTool92.SharedPropsInternal")
        tlLithoEditor.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlLithoEditor.ForceApplyResources = "SharedPropsInternal"
        tlGeology.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        resources.ApplyResources(tlGeology.SharedPropsInternal, "StateButtonTool9.SharedPropsInternal")
        tlGeology.ForceApplyResources = "SharedPropsInternal"
        Appearance54.Image = CType(resources.GetObject("Appearance54.Image"), Object)
        resources.ApplyResources(Appearance54.FontData, "Appearance54.FontData")
        resources.ApplyResources(Appearance54, "Appearance54")
        Appearance54.ForceApplyResources = "FontData|"
        tlActionLevels.SharedPropsInternal.AppearancesLarge.Appearance = Appearance54
        Appearance55.Image = 37
        resources.ApplyResources(Appearance55.FontData, "Appearance55.FontData")
        resources.ApplyResources(Appearance55, "Appearance55")
        Appearance55.ForceApplyResources = "FontData|"
        tlActionLevels.SharedPropsInternal.AppearancesSmall.Appearance = Appearance55
        resources.ApplyResources(tlActionLevels.SharedPropsInternal, "ButtonTool93.SharedPropsInternal")
        tlActionLevels.ForceApplyResources = "SharedPropsInternal"
        Appearance56.Image = CType(resources.GetObject("Appearance56.Image"), Object)
        resources.ApplyResources(Appearance56.FontData, "Appearance56.FontData")
        resources.ApplyResources(Appearance56, "Appearance56")
        Appearance56.ForceApplyResources = "FontData|"
        tlConfigureForms.SharedPropsInternal.AppearancesLarge.Appearance = Appearance56
        Appearance57.Image = CType(resources.GetObject("Appearance57.Image"), Object)
        resources.ApplyResources(Appearance57.FontData, "Appearance57.FontData")
        resources.ApplyResources(Appearance57, "Appearance57")
        Appearance57.ForceApplyResources = "FontData|"
        tlConfigureForms.SharedPropsInternal.AppearancesSmall.Appearance = Appearance57
        resources.ApplyResources(tlConfigureForms.SharedPropsInternal, "ButtonTool94.SharedPropsInternal")
        tlConfigureForms.ForceApplyResources = "SharedPropsInternal"
        Appearance58.Image = CType(resources.GetObject("Appearance58.Image"), Object)
        resources.ApplyResources(Appearance58.FontData, "Appearance58.FontData")
        resources.ApplyResources(Appearance58, "Appearance58")
        Appearance58.ForceApplyResources = "FontData|"
        tlDumpStat.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance58
        Appearance59.Image = 39
        resources.ApplyResources(Appearance59.FontData, "Appearance59.FontData")
        resources.ApplyResources(Appearance59, "Appearance59")
        Appearance59.ForceApplyResources = "FontData|"
        tlDumpStat.SharedPropsInternal.AppearancesSmall.Appearance = Appearance59
        resources.ApplyResources(tlDumpStat.SharedPropsInternal, "ButtonTool95.SharedPropsInternal")
        tlDumpStat.ForceApplyResources = "SharedPropsInternal"
        Appearance60.Image = CType(resources.GetObject("Appearance60.Image"), Object)
        resources.ApplyResources(Appearance60.FontData, "Appearance60.FontData")
        resources.ApplyResources(Appearance60, "Appearance60")
        Appearance60.ForceApplyResources = "FontData|"
        tlReports.SharedPropsInternal.AppearancesLarge.Appearance = Appearance60
        Appearance61.Image = CType(resources.GetObject("Appearance61.Image"), Object)
        resources.ApplyResources(Appearance61.FontData, "Appearance61.FontData")
        resources.ApplyResources(Appearance61, "Appearance61")
        Appearance61.ForceApplyResources = "FontData|"
        tlReports.SharedPropsInternal.AppearancesSmall.Appearance = Appearance61
        resources.ApplyResources(tlReports.SharedPropsInternal, "ButtonTool96.SharedPropsInternal")
        tlReports.ForceApplyResources = "SharedPropsInternal"
        Appearance62.Image = CType(resources.GetObject("Appearance62.Image"), Object)
        resources.ApplyResources(Appearance62.FontData, "Appearance62.FontData")
        resources.ApplyResources(Appearance62, "Appearance62")
        Appearance62.ForceApplyResources = "FontData|"
        lvlFavorites.SharedPropsInternal.AppearancesSmall.Appearance = Appearance62
        resources.ApplyResources(lvlFavorites.SharedPropsInternal, "PopupMenuTool23.SharedPropsInternal")
        lvlFavorites.ForceApplyResources = "SharedPropsInternal"
        Appearance63.Image = CType(resources.GetObject("Appearance63.Image"), Object)
        resources.ApplyResources(Appearance63.FontData, "Appearance63.FontData")
        resources.ApplyResources(Appearance63, "Appearance63")
        Appearance63.ForceApplyResources = "FontData|"
        tlDatabaseReports.SharedPropsInternal.AppearancesLarge.Appearance = Appearance63
        Appearance64.Image = 26
        resources.ApplyResources(Appearance64.FontData, "Appearance64.FontData")
        resources.ApplyResources(Appearance64, "Appearance64")
        Appearance64.ForceApplyResources = "FontData|"
        tlDatabaseReports.SharedPropsInternal.AppearancesSmall.Appearance = Appearance64
        resources.ApplyResources(tlDatabaseReports.SharedPropsInternal, "ButtonTool97.SharedPropsInternal")
        tlDatabaseReports.ForceApplyResources = "SharedPropsInternal"
        Appearance65.Image = CType(resources.GetObject("Appearance65.Image"), Object)
        resources.ApplyResources(Appearance65.FontData, "Appearance65.FontData")
        resources.ApplyResources(Appearance65, "Appearance65")
        Appearance65.ForceApplyResources = "FontData|"
        tlEVSTransport.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance65
        Appearance66.Image = 41
        resources.ApplyResources(Appearance66.FontData, "Appearance66.FontData")
        resources.ApplyResources(Appearance66, "Appearance66")
        Appearance66.ForceApplyResources = "FontData|"
        tlEVSTransport.SharedPropsInternal.AppearancesSmall.Appearance = Appearance66
        resources.ApplyResources(tlEVSTransport.SharedPropsInternal, "ButtonTool98.SharedPropsInternal")
        tlEVSTransport.ForceApplyResources = "SharedPropsInternal"
        Appearance67.Image = CType(resources.GetObject("Appearance67.Image"), Object)
        resources.ApplyResources(Appearance67.FontData, "Appearance67.FontData")
        resources.ApplyResources(Appearance67, "Appearance67")
        Appearance67.ForceApplyResources = "FontData|"
        tlArcMap.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance67
        Appearance68.Image = 43
        resources.ApplyResources(Appearance68.FontData, "Appearance68.FontData")
        resources.ApplyResources(Appearance68, "Appearance68")
        Appearance68.ForceApplyResources = "FontData|"
        tlArcMap.SharedPropsInternal.AppearancesSmall.Appearance = Appearance68
        resources.ApplyResources(tlArcMap.SharedPropsInternal, "ButtonTool99.SharedPropsInternal")
        tlArcMap.SharedPropsInternal.Enabled = False
        tlArcMap.ForceApplyResources = "SharedPropsInternal"
        Appearance69.Image = CType(resources.GetObject("Appearance69.Image"), Object)
        resources.ApplyResources(Appearance69.FontData, "Appearance69.FontData")
        resources.ApplyResources(Appearance69, "Appearance69")
        Appearance69.ForceApplyResources = "FontData|"
        tlArcScene.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance69
        Appearance70.Image = 44
        resources.ApplyResources(Appearance70.FontData, "Appearance70.FontData")
        resources.ApplyResources(Appearance70, "Appearance70")
        Appearance70.ForceApplyResources = "FontData|"
        tlArcScene.SharedPropsInternal.AppearancesSmall.Appearance = Appearance70
        resources.ApplyResources(tlArcScene.SharedPropsInternal, "ButtonTool100.SharedPropsInternal")
        tlArcScene.SharedPropsInternal.Enabled = False
        tlArcScene.ForceApplyResources = "SharedPropsInternal"
        Appearance71.Image = CType(resources.GetObject("Appearance71.Image"), Object)
        resources.ApplyResources(Appearance71.FontData, "Appearance71.FontData")
        resources.ApplyResources(Appearance71, "Appearance71")
        Appearance71.ForceApplyResources = "FontData|"
        tlGINT.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance71
        Appearance72.Image = 45
        resources.ApplyResources(Appearance72.FontData, "Appearance72.FontData")
        resources.ApplyResources(Appearance72, "Appearance72")
        Appearance72.ForceApplyResources = "FontData|"
        tlGINT.SharedPropsInternal.AppearancesSmall.Appearance = Appearance72
        resources.ApplyResources(tlGINT.SharedPropsInternal, "ButtonTool101.SharedPropsInternal")
        tlGINT.ForceApplyResources = "SharedPropsInternal"
        Appearance73.Image = CType(resources.GetObject("Appearance73.Image"), Object)
        resources.ApplyResources(Appearance73.FontData, "Appearance73.FontData")
        resources.ApplyResources(Appearance73, "Appearance73")
        Appearance73.ForceApplyResources = "FontData|"
        tlExpressProgram.SharedPropsInternal.AppearancesSmall.Appearance = Appearance73
        resources.ApplyResources(tlExpressProgram.SharedPropsInternal, "ButtonTool102.SharedPropsInternal")
        tlExpressProgram.ForceApplyResources = "SharedPropsInternal"
        Appearance74.Image = CType(resources.GetObject("Appearance74.Image"), Object)
        resources.ApplyResources(Appearance74.FontData, "Appearance74.FontData")
        resources.ApplyResources(Appearance74, "Appearance74")
        Appearance74.ForceApplyResources = "FontData|"
        tlGWVStat.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance74
        resources.ApplyResources(tlGWVStat.SharedPropsInternal, "ButtonTool103.SharedPropsInternal")
        tlGWVStat.ForceApplyResources = "SharedPropsInternal"
        Appearance75.Image = CType(resources.GetObject("Appearance75.Image"), Object)
        resources.ApplyResources(Appearance75.FontData, "Appearance75.FontData")
        resources.ApplyResources(Appearance75, "Appearance75")
        Appearance75.ForceApplyResources = "FontData|"
        tlCarStat.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance75
        Appearance76.Image = CType(resources.GetObject("Appearance76.Image"), Object)
        resources.ApplyResources(Appearance76.FontData, "Appearance76.FontData")
        resources.ApplyResources(Appearance76, "Appearance76")
        Appearance76.ForceApplyResources = "FontData|"
        tlCarStat.SharedPropsInternal.AppearancesSmall.Appearance = Appearance76
        resources.ApplyResources(tlCarStat.SharedPropsInternal, "ButtonTool104.SharedPropsInternal")
        tlCarStat.ForceApplyResources = "SharedPropsInternal"
        Appearance77.Image = CType(resources.GetObject("Appearance77.Image"), Object)
        resources.ApplyResources(Appearance77.FontData, "Appearance77.FontData")
        resources.ApplyResources(Appearance77, "Appearance77")
        Appearance77.ForceApplyResources = "FontData|"
        tlFiles.SharedPropsInternal.AppearancesSmall.Appearance = Appearance77
        resources.ApplyResources(tlFiles.SharedPropsInternal, "ButtonTool105.SharedPropsInternal")
        tlFiles.SharedPropsInternal.Visible = False
        tlFiles.ForceApplyResources = "SharedPropsInternal"
        Appearance78.Image = CType(resources.GetObject("Appearance78.Image"), Object)
        resources.ApplyResources(Appearance78.FontData, "Appearance78.FontData")
        resources.ApplyResources(Appearance78, "Appearance78")
        Appearance78.ForceApplyResources = "FontData|"
        tlADR.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance78
        Appearance79.Image = 48
        resources.ApplyResources(Appearance79.FontData, "Appearance79.FontData")
        resources.ApplyResources(Appearance79, "Appearance79")
        Appearance79.ForceApplyResources = "FontData|"
        tlADR.SharedPropsInternal.AppearancesSmall.Appearance = Appearance79
        resources.ApplyResources(tlADR.SharedPropsInternal, "ButtonTool106.SharedPropsInternal")
        tlADR.ForceApplyResources = "SharedPropsInternal"
        Appearance80.Image = CType(resources.GetObject("Appearance80.Image"), Object)
        resources.ApplyResources(Appearance80.FontData, "Appearance80.FontData")
        resources.ApplyResources(Appearance80, "Appearance80")
        Appearance80.ForceApplyResources = "FontData|"
        tlWinLoG.SharedPropsInternal.AppearancesLarge.AppearanceOnRibbonGroup = Appearance80
        Appearance81.Image = CType(resources.GetObject("Appearance81.Image"), Object)
        resources.ApplyResources(Appearance81.FontData, "Appearance81.FontData")
        resources.ApplyResources(Appearance81, "Appearance81")
        Appearance81.ForceApplyResources = "FontData|"
        tlWinLoG.SharedPropsInternal.AppearancesSmall.Appearance = Appearance81
        resources.ApplyResources(tlWinLoG.SharedPropsInternal, "ButtonTool107.SharedPropsInternal")
        tlWinLoG.ForceApplyResources = "SharedPropsInternal"
        Appearance82.Image = CType(resources.GetObject("Appearance82.Image"), Object)
        resources.ApplyResources(Appearance82.FontData, "Appearance82.FontData")
        resources.ApplyResources(Appearance82, "Appearance82")
        Appearance82.ForceApplyResources = "FontData|"
        tlSPM.SharedPropsInternal.AppearancesSmall.Appearance = Appearance82
        resources.ApplyResources(tlSPM.SharedPropsInternal, "ButtonTool108.SharedPropsInternal")
        tlSPM.ForceApplyResources = "SharedPropsInternal"
        Appearance83.Image = "AquaChem_32x32.ico"
        resources.ApplyResources(Appearance83.FontData, "Appearance83.FontData")
        resources.ApplyResources(Appearance83, "Appearance83")
        Appearance83.ForceApplyResources = "FontData|"
        tlAquaChem.SharedPropsInternal.AppearancesSmall.Appearance = Appearance83
        resources.ApplyResources(tlAquaChem.SharedPropsInternal, "ButtonTool109.SharedPropsInternal")
        tlAquaChem.ForceApplyResources = "SharedPropsInternal"
        Appearance84.Image = CType(resources.GetObject("Appearance84.Image"), Object)
        resources.ApplyResources(Appearance84.FontData, "Appearance84.FontData")
        resources.ApplyResources(Appearance84, "Appearance84")
        Appearance84.ForceApplyResources = "FontData|"
        tlEnviroInsite.SharedPropsInternal.AppearancesLarge.Appearance = Appearance84
        Appearance85.Image = CType(resources.GetObject("Appearance85.Image"), Object)
        resources.ApplyResources(Appearance85.FontData, "Appearance85.FontData")
        resources.ApplyResources(Appearance85, "Appearance85")
        Appearance85.ForceApplyResources = "FontData|"
        tlEnviroInsite.SharedPropsInternal.AppearancesSmall.Appearance = Appearance85
        resources.ApplyResources(tlEnviroInsite.SharedPropsInternal, "ButtonTool110.SharedPropsInternal")
        tlEnviroInsite.ForceApplyResources = "SharedPropsInternal"
        Appearance97.Image = CType(resources.GetObject("Appearance97.Image"), Object)
        resources.ApplyResources(Appearance97.FontData, "Appearance97.FontData")
        resources.ApplyResources(Appearance97, "Appearance97")
        Appearance97.ForceApplyResources = "FontData|"
        tlImportBelvaTro.SharedPropsInternal.AppearancesLarge.Appearance = Appearance97
        resources.ApplyResources(tlImportBelvaTro.SharedPropsInternal, "ButtonTool19.SharedPropsInternal")
        tlImportBelvaTro.ForceApplyResources = "SharedPropsInternal"
        Appearance98.Image = CType(resources.GetObject("Appearance98.Image"), Object)
        resources.ApplyResources(Appearance98.FontData, "Appearance98.FontData")
        resources.ApplyResources(Appearance98, "Appearance98")
        Appearance98.ForceApplyResources = "FontData|"
        tlImportHydrolab.SharedPropsInternal.AppearancesLarge.Appearance = Appearance98
        resources.ApplyResources(tlImportHydrolab.SharedPropsInternal, "ButtonTool20.SharedPropsInternal")
        tlImportHydrolab.ForceApplyResources = "SharedPropsInternal"
        Appearance99.Image = CType(resources.GetObject("Appearance99.Image"), Object)
        resources.ApplyResources(Appearance99.FontData, "Appearance99.FontData")
        resources.ApplyResources(Appearance99, "Appearance99")
        Appearance99.ForceApplyResources = "FontData|"
        tlImportLicor.SharedPropsInternal.AppearancesLarge.Appearance = Appearance99
        resources.ApplyResources(tlImportLicor.SharedPropsInternal, "ButtonTool21.SharedPropsInternal")
        tlImportLicor.ForceApplyResources = "SharedPropsInternal"
        Appearance100.Image = My.BelvaTro.Resources.Resources.EDP_32x32
        resources.ApplyResources(Appearance100.FontData, "Appearance100.FontData")
        resources.ApplyResources(Appearance100, "Appearance100")
        Appearance100.ForceApplyResources = "FontData|"
        tlImportRussGrab.SharedPropsInternal.AppearancesLarge.Appearance = Appearance100
        resources.ApplyResources(tlImportRussGrab.SharedPropsInternal, "ButtonTool23.SharedPropsInternal")
        tlImportRussGrab.ForceApplyResources = "SharedPropsInternal"
        Appearance101.Image = CType(resources.GetObject("Appearance101.Image"), Object)
        resources.ApplyResources(Appearance101.FontData, "Appearance101.FontData")
        resources.ApplyResources(Appearance101, "Appearance101")
        Appearance101.ForceApplyResources = "FontData|"
        tlLimnoEvent.SharedPropsInternal.AppearancesLarge.Appearance = Appearance101
        resources.ApplyResources(tlLimnoEvent.SharedPropsInternal, "ButtonTool33.SharedPropsInternal")
        tlLimnoEvent.ForceApplyResources = "SharedPropsInternal"
        Appearance102.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance102.FontData, "Appearance102.FontData")
        resources.ApplyResources(Appearance102, "Appearance102")
        Appearance102.ForceApplyResources = "FontData|"
        tlBurns.SharedPropsInternal.AppearancesLarge.Appearance = Appearance102
        Appearance117.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance117.FontData, "Appearance117.FontData")
        resources.ApplyResources(Appearance117, "Appearance117")
        Appearance117.ForceApplyResources = "FontData|"
        tlBurns.SharedPropsInternal.AppearancesSmall.Appearance = Appearance117
        resources.ApplyResources(tlBurns.SharedPropsInternal, "ButtonTool8.SharedPropsInternal")
        tlBurns.ForceApplyResources = "SharedPropsInternal"
        Appearance103.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance103.FontData, "Appearance103.FontData")
        resources.ApplyResources(Appearance103, "Appearance103")
        Appearance103.ForceApplyResources = "FontData|"
        tlSampleList.SharedPropsInternal.AppearancesLarge.Appearance = Appearance103
        Appearance114.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance114.FontData, "Appearance114.FontData")
        resources.ApplyResources(Appearance114, "Appearance114")
        Appearance114.ForceApplyResources = "FontData|"
        tlSampleList.SharedPropsInternal.AppearancesSmall.Appearance = Appearance114
        resources.ApplyResources(tlSampleList.SharedPropsInternal, "ButtonTool12.SharedPropsInternal")
        tlSampleList.ForceApplyResources = "SharedPropsInternal"
        Appearance104.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance104.FontData, "Appearance104.FontData")
        resources.ApplyResources(Appearance104, "Appearance104")
        Appearance104.ForceApplyResources = "FontData|"
        tlAnnual.SharedPropsInternal.AppearancesLarge.Appearance = Appearance104
        Appearance115.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance115.FontData, "Appearance115.FontData")
        resources.ApplyResources(Appearance115, "Appearance115")
        Appearance115.ForceApplyResources = "FontData|"
        tlAnnual.SharedPropsInternal.AppearancesSmall.Appearance = Appearance115
        resources.ApplyResources(tlAnnual.SharedPropsInternal, "ButtonTool13.SharedPropsInternal")
        tlAnnual.ForceApplyResources = "SharedPropsInternal"
        Appearance106.Image = CType(resources.GetObject("Appearance106.Image"), Object)
        resources.ApplyResources(Appearance106.FontData, "Appearance106.FontData")
        resources.ApplyResources(Appearance106, "Appearance106")
        Appearance106.ForceApplyResources = "FontData|"
        tlTrendAnalysis.SharedPropsInternal.AppearancesLarge.Appearance = Appearance106
        resources.ApplyResources(tlTrendAnalysis.SharedPropsInternal, "ButtonTool34.SharedPropsInternal")
        tlTrendAnalysis.ForceApplyResources = "SharedPropsInternal"
        Appearance107.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance107.FontData, "Appearance107.FontData")
        resources.ApplyResources(Appearance107, "Appearance107")
        Appearance107.ForceApplyResources = "FontData|"
        tlMonthly.SharedPropsInternal.AppearancesLarge.Appearance = Appearance107
        Appearance116.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance116.FontData, "Appearance116.FontData")
        resources.ApplyResources(Appearance116, "Appearance116")
        Appearance116.ForceApplyResources = "FontData|"
        tlMonthly.SharedPropsInternal.AppearancesSmall.Appearance = Appearance116
        resources.ApplyResources(tlMonthly.SharedPropsInternal, "ButtonTool111.SharedPropsInternal")
        tlMonthly.ForceApplyResources = "SharedPropsInternal"
        Appearance108.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance108.FontData, "Appearance108.FontData")
        resources.ApplyResources(Appearance108, "Appearance108")
        Appearance108.ForceApplyResources = "FontData|"
        tlHVOD.SharedPropsInternal.AppearancesLarge.Appearance = Appearance108
        Appearance119.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance119.FontData, "Appearance119.FontData")
        resources.ApplyResources(Appearance119, "Appearance119")
        Appearance119.ForceApplyResources = "FontData|"
        tlHVOD.SharedPropsInternal.AppearancesSmall.Appearance = Appearance119
        resources.ApplyResources(tlHVOD.SharedPropsInternal, "ButtonTool112.SharedPropsInternal")
        tlHVOD.ForceApplyResources = "SharedPropsInternal"
        Appearance109.Image = CType(resources.GetObject("Appearance109.Image"), Object)
        resources.ApplyResources(Appearance109.FontData, "Appearance109.FontData")
        resources.ApplyResources(Appearance109, "Appearance109")
        Appearance109.ForceApplyResources = "FontData|"
        tlGoogleEarthIsopleth.SharedPropsInternal.AppearancesLarge.Appearance = Appearance109
        resources.ApplyResources(tlGoogleEarthIsopleth.SharedPropsInternal, "ButtonTool116.SharedPropsInternal")
        tlGoogleEarthIsopleth.ForceApplyResources = "SharedPropsInternal"
        Appearance105.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance105.FontData, "Appearance105.FontData")
        resources.ApplyResources(Appearance105, "Appearance105")
        Appearance105.ForceApplyResources = "FontData|"
        tlCarlson.SharedPropsInternal.AppearancesLarge.Appearance = Appearance105
        Appearance118.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance118.FontData, "Appearance118.FontData")
        resources.ApplyResources(Appearance118, "Appearance118")
        Appearance118.ForceApplyResources = "FontData|"
        tlCarlson.SharedPropsInternal.AppearancesSmall.Appearance = Appearance118
        resources.ApplyResources(tlCarlson.SharedPropsInternal, "ButtonTool6.SharedPropsInternal")
        tlCarlson.ForceApplyResources = "SharedPropsInternal"
        Appearance110.Image = CType(resources.GetObject("Appearance110.Image"), Object)
        resources.ApplyResources(Appearance110.FontData, "Appearance110.FontData")
        resources.ApplyResources(Appearance110, "Appearance110")
        Appearance110.ForceApplyResources = "FontData|"
        tlIsopleth.SharedPropsInternal.AppearancesLarge.Appearance = Appearance110
        resources.ApplyResources(tlIsopleth.SharedPropsInternal, "ButtonTool27.SharedPropsInternal")
        tlIsopleth.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlIsopleth.ForceApplyResources = "SharedPropsInternal"
        Appearance111.Image = CType(resources.GetObject("Appearance111.Image"), Object)
        resources.ApplyResources(Appearance111.FontData, "Appearance111.FontData")
        resources.ApplyResources(Appearance111, "Appearance111")
        Appearance111.ForceApplyResources = "FontData|"
        tlExcelIsopleth.SharedPropsInternal.AppearancesLarge.Appearance = Appearance111
        resources.ApplyResources(tlExcelIsopleth.SharedPropsInternal, "ButtonTool30.SharedPropsInternal")
        tlExcelIsopleth.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        tlExcelIsopleth.ForceApplyResources = "SharedPropsInternal"
        Appearance112.Image = My.BelvaTro.Resources.Resources.Report_32x32
        resources.ApplyResources(Appearance112.FontData, "Appearance112.FontData")
        resources.ApplyResources(Appearance112, "Appearance112")
        Appearance112.ForceApplyResources = "FontData|"
        tlLakeResults.SharedPropsInternal.AppearancesLarge.Appearance = Appearance112
        Appearance113.Image = My.BelvaTro.Resources.Resources.Report_16x16
        resources.ApplyResources(Appearance113.FontData, "Appearance113.FontData")
        resources.ApplyResources(Appearance113, "Appearance113")
        Appearance113.ForceApplyResources = "FontData|"
        tlLakeResults.SharedPropsInternal.AppearancesSmall.Appearance = Appearance113
        resources.ApplyResources(tlLakeResults.SharedPropsInternal, "ButtonTool31.SharedPropsInternal")
        tlLakeResults.ForceApplyResources = "SharedPropsInternal"
        Me.toolbarManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tlAppFile, tlAppExit, tlAppAbout, tlLogin, tlNewDatabase, tlOpenDatabase, tlConfigTree, tlConfigureConnections, tlConfigureUsers, viewMenu, tools, tlMigrate, toolbars, tlLimnoIsopleth, tlVerticalProfile, tlInterfaces, tlLogPlot, tlRockWorks, tlGMS, tlExportReferenceValues, tlMRUWorkspace, tlFileOpen, tlOpenDataset, tlConfigureCurrentDB, tlPreferences, tlDataTables, tlViews, tlReferenceTables, tlRegister, tlAppHelp, lvlSave, tlSaveWorkspace, tlMRUList, lvlImport, tlImport, tlEQuIS3Database, lvlExport, tlEdit, tlEDDGroups, tlWorkspaces, tlLimnology, tlMain, tlStandard, tlLithoEditor, tlGeology, tlActionLevels, tlConfigureForms, tlDumpStat, tlReports, lvlFavorites, tlDatabaseReports, tlEVSTransport, tlArcMap, tlArcScene, tlGINT, tlExpressProgram, tlGWVStat, tlCarStat, tlFiles, tlADR, tlWinLoG, tlSPM, tlAquaChem, tlEnviroInsite, tlImportBelvaTro, tlImportHydrolab, tlImportLicor, tlImportRussGrab, tlLimnoEvent, tlBurns, tlSampleList, tlAnnual, tlTrendAnalysis, tlMonthly, tlHVOD, tlGoogleEarthIsopleth, tlCarlson, tlIsopleth, tlExcelIsopleth, tlLakeResults})
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Edit"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("View"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")})
        UltraToolbar1.Visible = False
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {New Infragistics.Win.UltraWinToolbars.ButtonTool("Login"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File.Open"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Save"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("View")})
        UltraToolbar3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {New Infragistics.Win.UltraWinToolbars.ButtonTool("Data Tables"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Reference Tables"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Views"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Reports"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Workspace.Forms"), New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Favorites")})
        UltraToolbar3.Visible = False
        UltraToolbar4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.EventData"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Isopleth"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Limno.Vertical Profile"), New Infragistics.Win.UltraWinToolbars.ButtonTool("Trend.Analysis")})
        UltraToolbar4.Visible = False
        UltraToolbar5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {New Infragistics.Win.UltraWinToolbars.ButtonTool("Geology.Lithology")})
        UltraToolbar5.Visible = False
        Me.toolbarManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2, UltraToolbar3, UltraToolbar4, UltraToolbar5})
        '
        'imgToolbarLarge
        '
        Me.imgToolbarLarge.ImageStream = CType(resources.GetObject("imgToolbarLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbarLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolbarLarge.Images.SetKeyName(0, "EDP_32x32.png")
        '
        '_Form_Toolbars_Dock_Area_Left
        '
        Me._Form_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Form_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Form_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._Form_Toolbars_Dock_Area_Left, "_Form_Toolbars_Dock_Area_Left")
        Me._Form_Toolbars_Dock_Area_Left.Name = "_Form_Toolbars_Dock_Area_Left"
        Me.helpProvider.SetShowHelp(Me._Form_Toolbars_Dock_Area_Left, CType(resources.GetObject("_Form_Toolbars_Dock_Area_Left.ShowHelp"), Boolean))
        Me._Form_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManager
        '
        '_Form_Toolbars_Dock_Area_Right
        '
        Me._Form_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Form_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Form_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._Form_Toolbars_Dock_Area_Right, "_Form_Toolbars_Dock_Area_Right")
        Me._Form_Toolbars_Dock_Area_Right.Name = "_Form_Toolbars_Dock_Area_Right"
        Me.helpProvider.SetShowHelp(Me._Form_Toolbars_Dock_Area_Right, CType(resources.GetObject("_Form_Toolbars_Dock_Area_Right.ShowHelp"), Boolean))
        Me._Form_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManager
        '
        '_Form_Toolbars_Dock_Area_Top
        '
        Me._Form_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Form_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Form_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Form_Toolbars_Dock_Area_Top, "_Form_Toolbars_Dock_Area_Top")
        Me._Form_Toolbars_Dock_Area_Top.Name = "_Form_Toolbars_Dock_Area_Top"
        Me.helpProvider.SetShowHelp(Me._Form_Toolbars_Dock_Area_Top, CType(resources.GetObject("_Form_Toolbars_Dock_Area_Top.ShowHelp"), Boolean))
        Me._Form_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManager
        '
        '_Form_Toolbars_Dock_Area_Bottom
        '
        Me._Form_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Form_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Form_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Form_Toolbars_Dock_Area_Bottom, "_Form_Toolbars_Dock_Area_Bottom")
        Me._Form_Toolbars_Dock_Area_Bottom.Name = "_Form_Toolbars_Dock_Area_Bottom"
        Me.helpProvider.SetShowHelp(Me._Form_Toolbars_Dock_Area_Bottom, CType(resources.GetObject("_Form_Toolbars_Dock_Area_Bottom.ShowHelp"), Boolean))
        Me._Form_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManager
        '
        'dockManager
        '
        Me.dockManager.AutoHideDelay = 300
        Me.dockManager.CaptionStyle = Infragistics.Win.UltraWinDock.CaptionStyle.VisualStudio2005
        DockAreaPane2.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockableControlPane1.Closed = True
        DockableControlPane1.Control = Me.WorkspacePanel
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(225, -1)
        DockableControlPane1.Key = "Workspace"
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(80, 128, 200, 100)
        DockableControlPane1.Size = New System.Drawing.Size(174, 516)
        resources.ApplyResources(DockableControlPane1, "DockableControlPane1")
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane2.Size = New System.Drawing.Size(174, 516)
        Me.dockManager.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane2})
        Me.dockManager.HostControl = Me
        Me.dockManager.WindowStyle = Infragistics.Win.UltraWinDock.WindowStyle.VisualStudio2003
        '
        '_FormUnpinnedTabAreaLeft
        '
        resources.ApplyResources(Me._FormUnpinnedTabAreaLeft, "_FormUnpinnedTabAreaLeft")
        Me._FormUnpinnedTabAreaLeft.Name = "_FormUnpinnedTabAreaLeft"
        Me._FormUnpinnedTabAreaLeft.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me._FormUnpinnedTabAreaLeft, CType(resources.GetObject("_FormUnpinnedTabAreaLeft.ShowHelp"), Boolean))
        '
        '_FormUnpinnedTabAreaRight
        '
        resources.ApplyResources(Me._FormUnpinnedTabAreaRight, "_FormUnpinnedTabAreaRight")
        Me._FormUnpinnedTabAreaRight.Name = "_FormUnpinnedTabAreaRight"
        Me._FormUnpinnedTabAreaRight.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me._FormUnpinnedTabAreaRight, CType(resources.GetObject("_FormUnpinnedTabAreaRight.ShowHelp"), Boolean))
        '
        '_FormUnpinnedTabAreaTop
        '
        resources.ApplyResources(Me._FormUnpinnedTabAreaTop, "_FormUnpinnedTabAreaTop")
        Me._FormUnpinnedTabAreaTop.Name = "_FormUnpinnedTabAreaTop"
        Me._FormUnpinnedTabAreaTop.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me._FormUnpinnedTabAreaTop, CType(resources.GetObject("_FormUnpinnedTabAreaTop.ShowHelp"), Boolean))
        '
        '_FormUnpinnedTabAreaBottom
        '
        resources.ApplyResources(Me._FormUnpinnedTabAreaBottom, "_FormUnpinnedTabAreaBottom")
        Me._FormUnpinnedTabAreaBottom.Name = "_FormUnpinnedTabAreaBottom"
        Me._FormUnpinnedTabAreaBottom.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me._FormUnpinnedTabAreaBottom, CType(resources.GetObject("_FormUnpinnedTabAreaBottom.ShowHelp"), Boolean))
        '
        '_FormAutoHideControl
        '
        resources.ApplyResources(Me._FormAutoHideControl, "_FormAutoHideControl")
        Me._FormAutoHideControl.Name = "_FormAutoHideControl"
        Me._FormAutoHideControl.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me._FormAutoHideControl, CType(resources.GetObject("_FormAutoHideControl.ShowHelp"), Boolean))
        '
        'tabbedMdiManager
        '
        Appearance86.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.tabbedMdiManager.Appearance = Appearance86
        Me.tabbedMdiManager.MdiParent = Me
        Me.tabbedMdiManager.ViewStyle = Infragistics.Win.UltraWinTabbedMdi.ViewStyle.VisualStudio2005
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Controls.Add(Me.DockableWindow1)
        resources.ApplyResources(Me.WindowDockingArea1, "WindowDockingArea1")
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me.WindowDockingArea1, CType(resources.GetObject("WindowDockingArea1.ShowHelp"), Boolean))
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.WorkspacePanel)
        resources.ApplyResources(Me.DockableWindow1, "DockableWindow1")
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.dockManager
        Me.helpProvider.SetShowHelp(Me.DockableWindow1, CType(resources.GetObject("DockableWindow1.ShowHelp"), Boolean))
        '
        'imageList16
        '
        Me.imageList16.ImageStream = CType(resources.GetObject("imageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList16.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList16.Images.SetKeyName(0, "")
        Me.imageList16.Images.SetKeyName(1, "")
        Me.imageList16.Images.SetKeyName(2, "")
        Me.imageList16.Images.SetKeyName(3, "")
        Me.imageList16.Images.SetKeyName(4, "")
        Me.imageList16.Images.SetKeyName(5, "")
        Me.imageList16.Images.SetKeyName(6, "")
        Me.imageList16.Images.SetKeyName(7, "")
        Me.imageList16.Images.SetKeyName(8, "")
        '
        'Application
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(156, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me._FormAutoHideControl)
        Me.Controls.Add(Me.WindowDockingArea1)
        Me.Controls.Add(Me._FormUnpinnedTabAreaTop)
        Me.Controls.Add(Me._FormUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._FormUnpinnedTabAreaLeft)
        Me.Controls.Add(Me._FormUnpinnedTabAreaRight)
        Me.Controls.Add(Me._Form_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._Form_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._Form_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._Form_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.sbMain)
        Me.IsMdiContainer = True
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "Application"
        Me.helpProvider.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = True
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = SyreRa.Common.Forms.Form.ExtendedStartPosition.CenterScreen
        Me.WorkspacePanel.ResumeLayout(False)
        CType(Me.WorkspaceExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabbedMdiManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WindowDockingArea1.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
