' Dispatches every toolbar and menu click of the main application window by the clicked tool's
' key. Each click opens a dialog, opens a dataset, report or editor as a child of the workspace,
' or toggles toolbar visibility. Most handlers show the wait cursor, call ShowWorkspaceExplorer,
' then pass the new form to AddWorkspaceMdiForm, and they read the connection from _Database.
' Tools whose key is not listed are treated as report tools when their Tag carries a ReportInfo.
' LoginForm_CreateDatabase sends a synthetic click back through the same handler.
Imports SyreRa.Common

Namespace BelvaTro.Forms
Partial Public Class Application
    Inherits SyreRa.Common.Forms.Form

#Region " Member Variables "

    ' Menu and toolbar declarations...

    ' Database and logon information...

    ' Non-Form variables...

#End Region

    ''' <summary>
    ''' Routes on e.Tool.Key. Exceptions of any handler end up in the shared Catch blocks, and a
    ''' full garbage collection runs after every click whether or not it failed.
    ''' </summary>
    Private Sub toolbarManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles toolbarManager.ToolClick
        Try
            Select Case e.Tool.Key
                Case "Exit"
                    Windows.Forms.Application.Exit()
                Case "Login", "Open Database"
                    ' When ShowLogin returns False the handler leaves without refreshing the
                    ' status display.
                    If Not ShowLogin() Then Exit Sub
                    ShowStatus()
                Case "New Database"
                    Dim frm As New SyreRa.EQuIS.Forms.DatabaseInfo(Nothing, _Login)
                    frm.ShowDialog(Me)
                    ' The new database is opened only when the dialog left a Database with a
                    ' non-empty name. It is opened at the Id of the facility indexed by
                    ' Facilities.Count.
                    If frm.Database IsNot Nothing Then
                        Dim db As String = frm.Database.Name
                        If Not String.IsNullOrEmpty(db) Then LoginForm_Open(db, frm.Database.Facilities(frm.Database.Facilities.Count).Id)
                    End If
                    frm.Dispose() : frm = Nothing
                Case "Open.Workspace"
                    OpenWorkspace()
                Case "Save.Workspace"
                    SaveWorkspace()
                Case "Open.Dataset"
                    OpenDataset(SyreRa.Reports.OpenDialog.Category.DatabaseObjects)
                Case "Data Deliverable"
                    Click_DataDeliverable()
                Case "Configure Databases"
                    ' The wait cursor covers building the configuration dialog and is reset once
                    ' the modal dialog closes.
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    Dim frm As New SyreRa.EQuIS.Forms.DatabaseConfiguration(_Database, _Login)
                    frm.Owner = Me
                    frm.ShowDialog(Me)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    frm.Dispose() : frm = Nothing

                    ' Finally, check to see if there are any databases left.
                    If _Login.Databases.Count > 0 Then
                        ' So if we have databases to open...
                        If _Database IsNot Nothing Then
                            ' So if we have a current database, but we deleted it, then login the default.
                            If Not _Login.Databases.Contains(_Database.Name) Then
                                ' If the database that was open no longer appears in
                                ' _Login.Databases after configuration, the default database is
                                ' opened at facility 1. Nothing is reopened when the list is empty
                                ' or no database was open.
                                LoginForm_Open(_Login.DefaultDatabase, 1)
                            End If
                        End If
                    End If
                Case "Configure Users"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    Dim frm As New SyreRa.EQuIS.Forms.UserConfiguration(_Login)
                    frm.ShowDialog(Me)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    frm.Dispose() : frm = Nothing
                Case "Limnology", "Workspace", "Standard", "Geology"
                    ' Each of these state buttons shares its key with a toolbar, so the button's
                    ' Checked state becomes that toolbar's visibility.
                    toolbarManager.Toolbars(e.Tool.Key).Visible = _
                        DirectCast(toolbarManager.Tools(e.Tool.Key), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
                Case "Main"
                    toolbarManager.Toolbars("Main").Visible = _
                        DirectCast(toolbarManager.Tools("Main"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
                    ' The toolbar merge is refreshed after the Main toolbar is toggled, so the
                    ' merged layout picks up the change.
                    toolbarManager.RefreshMerge()
                Case "Data Tables", "Views", "Reference Tables", "Reports", "Workspace.Forms"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                    ' The workspace explorer is shown before the dataset opens. The inner Select
                    ' then maps the tool key to the category of the open dialog. "Views" uses
                    ' DatabaseObjects, the same category as "Open.Dataset".
                    ShowWorkspaceExplorer()

                    Select Case e.Tool.Key
                        Case "Data Tables"
                            OpenDataset(SyreRa.Reports.OpenDialog.Category.DataTables)
                        Case "Reference Tables"
                            OpenDataset(SyreRa.Reports.OpenDialog.Category.ReferenceTables)
                        Case "Views"
                            OpenDataset(SyreRa.Reports.OpenDialog.Category.DatabaseObjects)
                        Case "Reports"
                            OpenDataset(SyreRa.Reports.OpenDialog.Category.Reports)
                        Case "Workspace.Forms"
                            OpenDataset(SyreRa.Reports.OpenDialog.Category.Forms)
                    End Select

                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

                Case "Limno.Vertical Profile"
                    Click_VerticalProfile()
                Case "Limno.Isopleth"
                    Click_Isopleth()
                Case "Limno.EventData"
                    Click_EventData()
                Case "Google"
                    Click_Google()
                Case "Export Reference Values"
                    ExportRefValues()
                Case "View.Preferences"
                    Dim obj As Object
                    obj = New SyreRa.EQuIS.Forms.Options(Database.Connection, Me)
                    ' Holding Shift while clicking swaps the object in the property grid from the
                    ' Options object to this form itself.
                    If ((Windows.Forms.Control.ModifierKeys And Windows.Forms.Keys.Shift) = Windows.Forms.Keys.Shift) Then obj = Me
                    Dim frm As New SyreRa.Common.Forms.PropertyGrid(My.BelvaTro.Resources.Resources.Form_Title_EQuIS_Professional_Options, obj)
                    frm.ShowDialog(Me)
                    frm.Dispose()
                    ' The toolbar style is reapplied after the preferences dialog closes, since
                    ' the user may have changed it there.
                    SetToolbarStyle()
                Case "Help"
                    Help.HelpRequested(Me, New System.Windows.Forms.HelpEventArgs(Cursor.Position))
                Case "About"
                    Dim frm As New SyreRa.Common.Forms.About
                    frm.ShowDialog(Me)
                    frm.Dispose() : frm = Nothing
                Case "Register"
                    ' A license object built on the current connection is handed to the
                    ' registration dialog. A LicenseException raised along the way is caught by
                    ' the empty Catch below, so no message appears.
                    Dim l As New LimnoLicense(Database.Connection)
                    SyreRa.Registration.Forms.Register.ShowRegister(l, Me)
                    l = Nothing
                Case "File.MRUList"
                    Dim mruList As Infragistics.Win.UltraWinToolbars.ListTool = DirectCast(e.Tool, Infragistics.Win.UltraWinToolbars.ListTool)
                    ' The selected list item's Key is passed to LoadWorkspace. When no item is
                    ' selected, nothing happens.
                    If mruList.SelectedItem Is Nothing = False Then _
                        LoadWorkspace(mruList.SelectedItem.Key)
                Case "Edit.Groups"
                    Click_Groups()
                Case "Edit.ActionLevels"
                    Click_ActionLevels()
                Case "Edit.Reports"
                    Click_EditReports()
                Case "Report.Burns"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    ShowWorkspaceExplorer()
                    ' Uses the parameterless Burns_TLI constructor. The Carlson case builds the
                    ' same class with reportTypes.TLI. Both get the connection and open in a
                    ' ReportViewer titled with the tool's resolved caption.
                    Dim rpt As New SyreRa.BelvaTro.Reports.Burns_TLI
                    rpt.Connection = _Database.Connection
                    Dim rv As New SyreRa.Reports.Active.ReportViewer(_Database.Connection, e.Tool.CaptionResolved, rpt)
                    AddWorkspaceMdiForm(rv)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Case "Report.Carlson"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    ShowWorkspaceExplorer()
                    Dim rpt As New SyreRa.BelvaTro.Reports.Burns_TLI(SyreRa.BelvaTro.Reports.Burns_TLI.reportTypes.TLI)
                    rpt.Connection = _Database.Connection
                    Dim rv As New SyreRa.Reports.Active.ReportViewer(_Database.Connection, e.Tool.CaptionResolved, rpt)
                    AddWorkspaceMdiForm(rv)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Case "Report.LakeResults"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    ShowWorkspaceExplorer()
                    Dim rpt As Common.Reports.IExecutableReport = New SyreRa.BelvaTro.Reports.LakeResults(Database.Connection)
                    ' ReportGrid takes the current workspace, so one is created first if none
                    ' exists yet.
                    If _Workspace Is Nothing Then CreateWorkspace()
                    Dim frm As New SyreRa.Reports.ReportGrid(Database.Connection, rpt, _Workspace)
                    ' The window title comes from GetNewWorkspaceItemName, based on the report's
                    ' display name.
                    frm.Text = GetNewWorkspaceItemName(rpt.ReportInfo.DisplayName)
                    AddWorkspaceMdiForm(frm)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Case "Report.SampleList", "Report.AnnualAverages", "Report.MonthlyAverages", "Google Earth Isopleth", _
                    "Report.HVOD", "Surfer.Isopleth", "Excel.Isopleth"

                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    ShowWorkspaceExplorer()

                    ' rpt starts as Nothing and the inner Select assigns the report for the key.
                    ' The shared steps afterwards set its connection, wrap it in a
                    ' ReportExecutable form titled from its display name and add it to the
                    ' workspace.
                    Dim rpt As Common.Reports.IExecutableReport = Nothing

                    Select Case e.Tool.Key
                        Case "Report.SampleList"
                            rpt = New SyreRa.BelvaTro.Reports.SampleReport
                        Case "Report.AnnualAverages"
                            rpt = New SyreRa.BelvaTro.Reports.AveragesAnnualReport
                        Case "Report.MonthlyAverages"
                            rpt = New SyreRa.BelvaTro.Reports.AveragesMonthlyReport
                        Case "Report.HVOD"
                            rpt = New SyreRa.BelvaTro.Reports.HVOD
                        Case "Google Earth Isopleth"
                            rpt = New SyreRa.Reports.Library._taldara.LakeResultsIsopleth
                        Case "Surfer.Isopleth"
                            rpt = New SyreRa.Reports.Library._taldara.SurferClient
                        Case "Excel.Isopleth"
                    End Select
                    rpt.Connection = _Database.Connection

                    Dim reportForm As New SyreRa.Reports.ReportExecutable(Database.Connection, rpt)
                    reportForm.Text = GetNewWorkspaceItemName(rpt.ReportInfo.DisplayName)
                    AddWorkspaceMdiForm(reportForm)

                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

                Case "Trend.Analysis"
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                    ShowWorkspaceExplorer()
                    Dim trend As New TrendAnalysis(Database.Connection)
                    AddWorkspaceMdiForm(trend)
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Case Else
                    ' code that will handle delete user reports, and any new ones built by the tools driven by the 
                    ' ReportWriter..
                    Dim info As Common.Reports.ReportInfo = TryCast(e.Tool.SharedProps.Tag, Common.Reports.ReportInfo)
                    ' Tools with a ReportInfo in SharedProps.Tag are opened as workspace items
                    ' with the Report fill mode. Tools without such a Tag do nothing.
                    If info Is Nothing = False Then
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                        ShowWorkspaceExplorer()
                        AddWorkspaceItem(info, Common.Data.Connection.FillModes.Report)
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    End If
            End Select

        Catch ex As SyreRa.Registration.LicenseException
        Catch ex As Exception
            ' License exceptions are handled by the empty Catch above. Every other exception is
            ' shown to the user through Message.Show.
            Message.Show(ex)
        Finally
            ' Runs in Finally, so the forced collection and the wait for pending finalizers follow
            ' every click, including failed ones.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub

    Private Sub Click_DataDeliverable()
        ' Holding Shift opens the Express form. Otherwise the EddProcessor opens. Both are shown
        ' modeless on the current connection.
        If ((Windows.Forms.Control.ModifierKeys And Windows.Forms.Keys.Shift) = Windows.Forms.Keys.Shift) Then
            Dim frm As New SyreRa.EDP.Forms.Express(_Database.Connection)
            frm.Show()
        Else
            Dim frm As New SyreRa.EDP.Forms.EddProcessor(_Database.Connection)
            frm.Show()
        End If
    End Sub

    Private Sub Click_EventData()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ShowWorkspaceExplorer()

        Dim frm As New EventData(Database.Connection)
        ' ShowInTaskbar is turned off because the form is hosted as a workspace MDI child, not as
        ' its own window.
        frm.ShowInTaskbar = False
        AddWorkspaceMdiForm(frm)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub Click_Isopleth()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ShowWorkspaceExplorer()

        Dim frm As New SyreRa.Reports.Graphs.Isopleth(_Database.Connection)
        frm.ShowInTaskbar = False
        AddWorkspaceMdiForm(frm)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub Click_VerticalProfile()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ShowWorkspaceExplorer()

        ' Follows the same wait cursor, explorer and MDI child sequence as the other Click_
        ' helpers, and calls ShowWorkspaceExplorer once more after adding the form.
        Dim frm As New SyreRa.Reports.Graphs.VerticalProfile(_Database.Connection)
        frm.ShowInTaskbar = False
        AddWorkspaceMdiForm(frm)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        ShowWorkspaceExplorer()
    End Sub

    Private Sub Click_Google()

        ' The facility's coordinate type must contain "lat" in any case. For example, "LAT LONG"
        ' lowers to "lat long", IndexOf returns 0 and the export goes ahead. "UTM" gives -1, so an
        ' information message is shown and the export stops.
        If _Database.Connection.SelectedFacility.CoordTypeCode.ToLower.IndexOf("lat") < 0 Then
            Message.Show(My.BelvaTro.Resources.Resources.GoogleEarth_Change_Coord_Type, Message.Type.Information, "", MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The Earth object and txt are both declared as Object, so ExportLocations is bound at
            ' run time and can write its result back into txt. That result is then passed as a
            ' string to ProcessStart.
            Dim gm As Object = New SyreRa.Interfaces.Google.Earth(_Database.Connection)
            Dim txt As Object = String.Empty
            gm.ExportLocations(txt)
            SyreRa.Common.Utilities.File.ProcessStart(CStr(txt), False)
        Catch ex As Exception
            Message.Show(ex)
        Finally
            ' The cursor reset is in Finally, so the form's cursor returns to default even when
            ' the export throws, after the exception has been shown.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Click_Groups()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ShowWorkspaceExplorer()

        Dim frm As New SyreRa.EQuIS.Forms.Groups(_Database.Connection)
        frm.ShowInTaskbar = False
        AddWorkspaceMdiForm(frm)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub Click_ActionLevels()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ShowWorkspaceExplorer()

        Dim frm As New SyreRa.EQuIS.Forms.ActionLevel(_Database.Connection)
        frm.ShowInTaskbar = False
        AddWorkspaceMdiForm(frm)

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub Click_EditReports()

        ' OpenDataset is called with Category.None before the designer is built. The designer then
        ' takes its database objects from _OpenDialog.
        OpenDataset(SyreRa.Reports.OpenDialog.Category.None)

        Dim frm As New SyreRa.Reports.Active.Designer(_Database.Connection, _OpenDialog.DatabaseObjects)
        ' The designer is modal and is disposed as soon as it closes.
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub LoginForm_CreateDatabase()
        ' Simulates a click on the "New Database" tool so database creation started from the login
        ' form takes the same path as the menu command, including its error handling and garbage
        ' collection.
        toolbarManager_ToolClick(Me, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(toolbarManager.Tools("New Database"), Nothing))
    End Sub

End Class
End Namespace
