Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports SyreRa.Reports
Imports App.Tests.MainWindowHarness
Imports MainWindow = SyreRa.BelvaTro.Forms.Application

' The main window's jobs, each driven through the window's own handlers behind
' the licence check.
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test gets its own window
    ''' from Open; field initializers run before the constructor body, so the window is already
    ''' shown when the constructor below checks the database.
    ''' </summary>
    Private ReadOnly _Window As MainWindow = Open()
    ''' <summary>
    ''' A random folder name under the temp path gives each test its own place for the files it
    ''' saves; Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly _Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(_Folder)
        Dim cn As SyreRa.Common.Data.Connection = TestDatabase.Connection()
        ' The MW1 row and the v_location view are created together and only when MW1 is missing,
        ' so later tests against the same database skip both steps and reuse them.
        If CInt(cn.ExecuteScalar("SELECT count(*) FROM dt_location WHERE sys_loc_code = 'MW1'")) = 0 Then
            TestDatabase.Insert("dt_location", "facility_id", FacilityId, "sys_loc_code", "MW1", "loc_name", "Before")
            cn.ExecuteScalar("CREATE VIEW v_location AS SELECT sys_loc_code, loc_name FROM dt_location")
        End If
    End Sub

    ''' <summary>
    ''' Closing every top-level form inside Answering means any prompt raised while closing is
    ''' cancelled by the harness instead of blocking the test; MDI children close along with their
    ''' parent.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answering(Nothing, Sub()
                               For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                                   If f.MdiParent Is Nothing Then f.Close()
                               Next
                           End Sub)
        Directory.Delete(_Folder, True)
    End Sub

    Private Function Grid(text As String) As ReportGrid
        Return _Window.MdiChildren.OfType(Of ReportGrid).Single(Function(g) g.Text = text)
    End Function

    ''' <summary>
    ''' The window's private workspace DataSet holds the tables behind its grids and is read through
    ''' reflection.
    ''' </summary>
    Private Function Workspace() As DataSet
        Return CType(GetField(_Window, "_Workspace"), DataSet)
    End Function

    <Fact>
    Public Sub Load_FillsStatusBarAndEnablesProjectTools()
        ' sbMain is a designer control declared WithEvents, so GetField finds it as a property
        ' before it tries a field.
        Dim panels As Infragistics.Win.UltraWinStatusBar.StatusPanelsCollection = CType(GetField(_Window, "sbMain"), Infragistics.Win.UltraWinStatusBar.UltraStatusBar).Panels

        Assert.Equal(TestDatabase.Login().Name, panels(0).Text)
        ' The second panel joins server, database name and the facility name that Open inserted
        ' for facility 71.
        Assert.Equal("127.0.0.1\" & TestDatabase.Name & "\Test Lake", panels(1).Text)
        Assert.Equal(" " & TestDatabase.Login().Edition, panels(2).Text)
        Assert.True(_Window.toolbarManager.Tools("Data Tables").SharedProps.Enabled)
        Assert.True(_Window.toolbarManager.Tools("Reports").SharedProps.Enabled)
        Assert.False(_Window.toolbarManager.Tools("New Database").SharedProps.Enabled)
    End Sub

    <Fact>
    Public Sub DataTables_OpensGridByFacilityAndClosingSavesEdit()
        ' OpenItem returns the titles of the modal windows in the order they opened; the first is
        ' the open dialog itself, so an empty rest means no message followed it.
        Assert.Empty(OpenItem(_Window, "Data Tables", "dt_location").Skip(1))
        Dim table As DataTable = CType(Grid("dt_location").Grid.DataSource, DataTable)
        table.Select("sys_loc_code = 'MW1'")(0)("loc_name") = "Edited"

        Assert.NotNull(_Window.WorkspaceExplorer.Groups("Test Lake").Items("dt_location"))
        Assert.Equal(String.Format(Resource("Table_Exist"), "dt_location"), OpenItem(_Window, "Data Tables", "dt_location")(1))
        Assert.Single(_Window.MdiChildren)
        ' No modal window opens while closing here, yet the pending edit is saved and the licence
        ' field is cleared.
        Assert.Empty(Answering(Nothing, Sub() _Window.Close()))
        Assert.Equal("Edited", TestDatabase.Connection().ExecuteScalar("SELECT loc_name FROM dt_location WHERE sys_loc_code = 'MW1'"))
        Assert.Null(GetField(_Window, "_License"))
    End Sub

    <Fact>
    Public Sub ReferenceTableViewAndReport_OpenFromTheirLists()
        OpenItem(_Window, "Reference Tables", "rt_unit")
        OpenItem(_Window, "Views", "v_location")
        OpenItem(_Window, "Views", "v_location")
        OpenItem(_Window, "Reports", "basic_results")

        ' Rows.Count is converted with CLng so both values passed to Assert.Equal have the same
        ' type.
        Assert.Equal(TestDatabase.Connection().ExecuteScalar("SELECT count(*) FROM rt_unit"), CLng(CType(Grid("rt_unit").Grid.DataSource, DataTable).Rows.Count))
        Assert.Single(CType(Grid("v_location").Grid.DataSource, DataTable).Select("sys_loc_code = 'MW1'"))
        Assert.Single(CType(Grid("v_location-1").Grid.DataSource, DataTable).Select("sys_loc_code = 'MW1'"))
        ' Running the report adds a workspace table named after the grid's Name rather than its
        ' caption.
        Grid("Basic Results").Run()
        Assert.NotNull(Workspace().Tables(Grid("Basic Results").Name))
    End Sub

    <Fact>
    Public Sub Favorite_InFolderSurvivesReopeningAndOpens()
        Dim user As SyreRa.Common.CurrentUser = SyreRa.Common.CurrentUser.GetCurrentUser()
        user.SetValue("Favorite_Total", "0")
        Try
            _Window.Close()
            Dim window As MainWindow = Open()
            ' The responder handles two windows: in the open dialog it selects Basic Results and
            ' presses Add to Favorites, which opens the Favorites window; there it types the
            ' folder name, adds the folder and confirms. The seen list holds open dialog,
            ' Favorites window, then the Favorites_Item_Added message at index 2.
            Dim seen As List(Of String) = Answering(
                Sub(f)
                    If TypeOf f Is OpenDialog Then
                        Dim list As ListView = f.Controls.OfType(Of ListView).Single()
                        list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Basic Results").Selected = True
                        Press(f, "Add to Favorites")
                    ElseIf TypeOf f Is SyreRa.Common.Forms.Favorites Then
                        f.Controls.OfType(Of FlowLayoutPanel).SelectMany(Function(p) p.Controls.OfType(Of TextBox)).Single().Text = "Lake"
                        Press(f, "New Folder")
                        Press(f, "OK")
                    End If
                End Sub, Sub() Click(window, "Reports"))
            Assert.Equal(Resource("Favorites_Item_Added"), seen(2))
            Answering(Nothing, Sub() window.Close())

            ' A fresh window reads the favorites back from the user's settings, so the folder and
            ' its item must appear under the Favorites menu.
            window = Open()
            Dim folder As PopupMenuTool = CType(window.toolbarManager.Tools("Favorites"), PopupMenuTool).Tools.OfType(Of PopupMenuTool).Single()
            Assert.Equal("Lake", folder.SharedProps.Caption)
            Assert.Equal("Basic Results", folder.Tools("basic_results").SharedProps.Caption)
            ' The favorite is clicked by its tool key, basic_results, and opens the report as the
            ' only MDI child.
            Click(window, "basic_results")
            Assert.Equal("Basic Results", window.MdiChildren.Single().Text)
            window.Close()
        Finally
            user.SetValue("Favorite_Total", "0")
        End Try
    End Sub

    <Fact>
    Public Sub Workspace_SavedAsWxmlReopensFromMruList()
        OpenItem(_Window, "Data Tables", "dt_location")
        ' Edit.Groups opens the Groups window, so the saved workspace holds more than one window.
        Click(_Window, "Edit.Groups")
        Dim file As String = Path.Combine(_Folder, "lake.wxml")

        Answering(FileName(file), Sub() Click(_Window, "Save.Workspace"))
        Dim mru As ListTool = CType(_Window.toolbarManager.Tools("File.MRUList"), ListTool)
        ' Selecting the newest list item and clicking the list reopens that workspace file; the
        ' empty result means no prompt appeared.
        mru.SelectedItem = mru.ListToolItems(0)
        Assert.Empty(Answering(Nothing, Sub() Click(_Window, "File.MRUList", mru.SelectedItem)))

        Assert.Equal(file, mru.ListToolItems(0).Key)
        Assert.Equal("MW1", CType(Grid("dt_location").Grid.DataSource, DataTable).Rows(0)("sys_loc_code"))
        ' Rows reloaded from the file are Unchanged, so they carry no pending edit.
        Assert.Equal(DataRowState.Unchanged, Workspace().Tables("dt_location").Rows(0).RowState)
        ' Saving under a .rvf name writes XML with an RVF root and one element per row, its
        ' columns as attributes.
        Answering(FileName(file & ".rvf"), Sub() Click(_Window, "Save.Workspace"))
        Dim rvf As New System.Xml.XmlDocument()
        rvf.Load(file & ".rvf")
        Assert.Equal("MW1", rvf.SelectSingleNode("/RVF/dt_location/@sys_loc_code").Value)
    End Sub

    <Fact>
    Public Sub ExportReferenceValues_WritesActiveRowsOfEveryRtTable()
        Dim file As String = Path.Combine(_Folder, "lake.rvf")

        ' The responder fills in the save dialog, so seen(0) is that dialog and seen(1) is the
        ' confirmation message.
        Dim seen As List(Of String) = Answering(FileName(file), Sub() Click(_Window, "Export Reference Values"))

        Assert.Equal(Resource("File_Ref_Values_Created"), seen(1))
        Dim rvf As New DataSet()
        rvf.ReadXml(file)
        For Each table As String In New String() {"rt_analyte", "rt_unit"}
            ' Only rows with status_flag 'A' are expected, for both rt_analyte and rt_unit.
            Assert.Equal(TestDatabase.Connection().ExecuteScalar("SELECT count(*) FROM " & table & " WHERE status_flag = 'A'"), CLng(rvf.Tables(table).Rows.Count))
        Next
    End Sub

    <Fact>
    Public Sub ToolbarTools_ToggleToolbarsAndClosingSavesLayout()
        For Each key As String In New String() {"Limnology", "Workspace", "Standard", "Geology", "Main"}
            Dim tool As StateButtonTool = CType(_Window.toolbarManager.Tools(key), StateButtonTool)
            ' The handler is invoked directly and does not flip the state button, so Checked is
            ' flipped first and the handler sets the toolbar's visibility to match it.
            tool.Checked = Not tool.Checked
            Assert.Empty(Answering(Nothing, Sub() Click(_Window, key)))
            Assert.Equal(tool.Checked, _Window.toolbarManager.Toolbars(key).Visible)
        Next
        _Window.Close()
        ' Closing stores the toolbar layout in a per-user setting, whose value starts with
        ' "True,".
        Assert.StartsWith("True,", CStr(SyreRa.Common.CurrentUser.GetCurrentUser().GetValue("ToolbarLayout.SyreRa.Limnology")))
    End Sub

    <Fact>
    Public Sub DialogTools_OpenTheirWindows()
        ' Each pair holds a tool key and the start of the title or message of the one modal window
        ' it opens; StartsWith allows longer texts, such as the licence refusal from Register.
        For Each tool As String() In New String()() {New String() {"View.Preferences", "Options"}, New String() {"About", "About"}, New String() {"Help", "No help"},
                                                      New String() {"Register", "The licence server refused"}, New String() {"Login", "Sign In"}, New String() {"New Database", "New Database"},
                                                      New String() {"Configure Databases", "Configure Databases"}, New String() {"Configure Users", "Configure Users"}, New String() {"Edit.Reports", "Report Designer"}}
            Dim seen As List(Of String) = Answering(Nothing, Sub() Click(_Window, tool(0)))
            Assert.StartsWith(tool(1), seen.Single())
        Next
    End Sub

    <Fact>
    Public Sub WindowTools_OpenTheirWindows()
        Dim windows As New Dictionary(Of String, String) From {
            {"Edit.Groups", "Groups"}, {"Edit.ActionLevels", "Action Levels"}, {"Limno.Isopleth", "Isopleth"}, {"Limno.Vertical Profile", "Vertical Profile"},
            {"Trend.Analysis", "Trend Analysis"}, {"Report.LakeResults", "Lake Results Report"}, {"Report.SampleList", "Lake Sample List Report"},
            {"Report.AnnualAverages", "Lake Annual Averages Report"}, {"Report.MonthlyAverages", "Lake Monthly Averages Report"}, {"Report.HVOD", "Lake HVOD Report"},
            {"Report.Burns", "Burns"}, {"Report.Carlson", "Carlson"}, {"Google Earth Isopleth", "Google Earth: Lake Results Isopleth"}, {"Surfer.Isopleth", "Surfer Isopleth"}}
        For Each tool As KeyValuePair(Of String, String) In windows
            ' These tools open non-modal MDI children, so no modal window is expected and the
            ' caption must appear among the children.
            Assert.Empty(Answering(Nothing, Sub() Click(_Window, tool.Key)))
            Assert.Contains(tool.Value, _Window.MdiChildren.Select(Function(f) f.Text))
        Next
        ' Data Deliverable opens a separate top-level form outside MdiChildren; Dispose closes it.
        Click(_Window, "Data Deliverable")
        Assert.Contains(System.Windows.Forms.Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is SyreRa.EDP.Forms.EddProcessor)
    End Sub

    <Fact>
    Public Sub ExplorerItems_SelectRenameAndDelete()
        OpenItem(_Window, "Data Tables", "dt_location")
        OpenItem(_Window, "Reference Tables", "rt_unit")
        Dim items As ItemsCollection = _Window.WorkspaceExplorer.Groups("Test Lake").Items

        ' Explorer events are raised by invoking the handlers through reflection with arguments
        ' built by hand, as the control would raise them.
        Invoke(_Window, "WorkspaceExplorer_ItemClick", _Window.WorkspaceExplorer, New ItemEventArgs(items("dt_location")))
        Assert.Same(Grid("dt_location"), _Window.tabbedMdiManager.TabGroups(0).SelectedTab.Form)
        ' Renaming takes three steps: the exiting handler checks the new text, the item text is
        ' set by hand because invoking the handler does not change it, and the exited handler
        ' renames the workspace table and the tab key.
        Invoke(_Window, "WorkspaceExplorer_ItemExitingEditMode", _Window.WorkspaceExplorer, New CancelableItemExitingEditModeEventArgs(items("rt_unit"), "units"))
        items("rt_unit").Text = "units"
        Invoke(_Window, "WorkspaceExplorer_ItemExitedEditMode", _Window.WorkspaceExplorer, New ItemEventArgs(items("rt_unit")))
        Assert.True(Workspace().Tables.Contains("units"))
        Assert.Equal("units", _Window.tabbedMdiManager.TabFromForm(Grid("units")).Key)

        ' The Delete key acts on checked items, so the renamed item is checked first.
        items("units").Checked = True
        Invoke(_Window, "WorkspaceExplorer_KeyDown", _Window.WorkspaceExplorer, New KeyEventArgs(Keys.Delete))
        Assert.False(Workspace().Tables.Contains("units"))
        Assert.DoesNotContain("units", _Window.MdiChildren.Select(Function(f) f.Text))
    End Sub

    <Fact>
    Public Sub PinOnOneGrid_PinsTheOtherGrids()
        OpenItem(_Window, "Data Tables", "dt_location")
        OpenItem(_Window, "Reference Tables", "rt_unit")

        ' Pressing Pin on the rt_unit grid fixes columns on the other grid too and records the
        ' state in the window's _Pin field.
        Press(Grid("rt_unit"), "Pin")

        Assert.True(Grid("dt_location").FixedColumns)
        Assert.True(CBool(GetField(_Window, "_Pin")))
    End Sub

    <Fact>
    Public Sub Close_WithConfirmBeforeExiting_AsksAndClosesOnlyOnYes()
        ' Options.Current is shared by every test, so the flag is restored in Finally.
        Dim options As SyreRa.EQuIS.Forms.Options = SyreRa.EQuIS.Forms.Options.Current
        options.ConfirmBeforeExiting = True
        Try
            Assert.Equal(Resource("Confirm_Exit"), Answering(Sub(f) f.DialogResult = DialogResult.No, Sub() _Window.Close()).Single())
            Assert.True(_Window.Visible)
            Assert.NotNull(GetField(_Window, "_License"))
            Answering(Sub(f) f.DialogResult = DialogResult.Yes, Sub() _Window.Close())
            Assert.False(_Window.Visible)
            Assert.Null(GetField(_Window, "_License"))
        Finally
            options.ConfirmBeforeExiting = False
        End Try
    End Sub

    <Fact>
    Public Sub DataTables_OpensTableLoadedWithADataview()
        ' A fresh workspace gets empty dt_facility and dt_location tables joined on facility_id
        ' without constraints, so dt_location already exists but is empty; opening it must still
        ' load the MW1 row.
        Invoke(_Window, "CreateWorkspace")
        Dim parent As DataTable = Workspace().Tables.Add("dt_facility")
        Dim child As DataTable = Workspace().Tables.Add("dt_location")
        Workspace().Relations.Add("view", parent.Columns.Add("facility_id", GetType(Integer)), child.Columns.Add("facility_id", GetType(Integer)), False)

        Assert.Empty(OpenItem(_Window, "Data Tables", "dt_location").Skip(1))
        Assert.Single(CType(Grid("dt_location").Grid.DataSource, DataTable).Select("sys_loc_code = 'MW1'"))
    End Sub

    <Fact>
    Public Sub Favorites_EachLoadsWithItsOwnObjectName()
        Dim user As SyreRa.Common.CurrentUser = SyreRa.Common.CurrentUser.GetCurrentUser()
        user.SetValue("Favorite_Total", "0")
        Try
            _Window.Close()
            ' Two favorites: index 0 has an assembly and an object name, index 1 (basic_results)
            ' has both empty; each setting key is Favorite_, the field name, an underscore and the
            ' index.
            For Each favorite As String() In New String()() {New String() {"0", "lake_form", "Lake.Forms", "Lake.Forms.Entry"}, New String() {"1", "basic_results", "", ""}}
                For Each value As String() In New String()() {New String() {"Key", favorite(1)}, New String() {"Caption", favorite(1)}, New String() {"ToolType", "ButtonTool"}, New String() {"Parent", "Favorites"},
                                                               New String() {"Type", "proc"}, New String() {"Assembly", favorite(2)}, New String() {"ObjectName", favorite(3)}}
                    user.SetValue("Favorite_" & value(0) & "_" & favorite(0), value(1))
                Next
            Next
            user.SetValue("Favorite_Total", "2")
            Dim window As MainWindow = Open()
            Dim info As SyreRa.Common.Reports.ReportInfo = CType(window.toolbarManager.Tools("basic_results").SharedProps.Tag, SyreRa.Common.Reports.ReportInfo)
            window.Close()

            ' The second favorite's ReportInfo must carry its own empty names, not those set for
            ' the first favorite.
            Assert.Equal("", info.AssemblyName & info.ObjectName)
        Finally
            user.SetValue("Favorite_Total", "0")
        End Try
    End Sub

    <Fact>
    Public Sub SwitchingDatabase_KeepsWorkspaceThatWasNotSaved()
        OpenItem(_Window, "Data Tables", "dt_location")
        ' Only message boxes are answered Yes; the harness cancels any other modal window.
        Dim yes As Action(Of Form) = Sub(f) If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
        Dim options As SyreRa.EQuIS.Forms.Options = SyreRa.EQuIS.Forms.Options.Current

        ' Reopening the same database raises two modal windows, and the unsaved workspace table is
        ' still present afterwards.
        Assert.Equal(2, Answering(yes, Sub() Invoke(_Window, "LoginForm_Open", TestDatabase.Name, FacilityId)).Count)
        Assert.True(Workspace().Tables.Contains("dt_location"))
        ' The same must hold with the workspace explorer hidden; the option is restored in
        ' Finally.
        options.ShowWorkspaceExplorer = False
        Try
            Answering(yes, Sub() Invoke(_Window, "LoginForm_Open", TestDatabase.Name, FacilityId))
            Assert.True(Workspace().Tables.Contains("dt_location"))
        Finally
            options.ShowWorkspaceExplorer = True
        End Try
    End Sub

    <Fact>
    Public Sub ExplorerItem_OfAClosedGridIsDeleted()
        OpenItem(_Window, "Data Tables", "dt_location")
        ' The grid is closed but its explorer item remains; deleting the item must still drop the
        ' workspace table without a prompt.
        Grid("dt_location").Close()

        _Window.WorkspaceExplorer.Groups("Test Lake").Items("dt_location").Checked = True
        Assert.Empty(Answering(Nothing, Sub() Invoke(_Window, "WorkspaceExplorer_KeyDown", _Window.WorkspaceExplorer, New KeyEventArgs(Keys.Delete))))
        Assert.False(Workspace().Tables.Contains("dt_location"))
    End Sub

End Class
