' Opens saved tables, views, reports and forms into the main window and tracks them in the
' workspace and its UI. AddWorkspaceItem turns a ReportInfo into a form, choosing the form by
' report type, and hands most results to AddWorkspaceMdiForm. AddWorkspaceMdiForm docks the form
' as an MDI tab, lists it under a facility group in WorkspaceExplorer and wires its grid events.
' State shared across these methods includes _Workspace, whose tables carry "Caption" and
' "FacilityName" extended properties, the _VisibleForms counter, the _Pin and _Filter toolbar
' states, and _WorkspaceGrids. RemoveWorkspace tears all of this down and sets _Workspace to
' Nothing, and both entry methods call CreateWorkspace again first. When the window closes,
' pending grid edits, favorites and the toolbar layout are saved.
Imports System.Data.OleDb
Imports log4net
Imports System.Reflection
Imports System.Drawing
Imports System.Drawing.Printing
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports SyreRa.Common
Imports SyreRa.Common.Reports
Imports SyreRa.Reports
Imports StatusBarPanel = Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
Imports SyreRa.Common.Security
Imports SyreRa.Registration
Imports SyreRa.Registration.Forms
Imports SyreRa.EQuIS

Namespace BelvaTro.Forms
    Partial Public Class Application : Inherits SyreRa.Common.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Database: Property Declaration for Database "

#End Region

#Region " Methods to handle opening reports an adding them to the UI "

        ''' <summary>
        ''' Also used as the handler for each ReportGrid's OpenWorkspaceItem event, so a grid can
        ''' open further items through this same path. Every failure ends in the Catch blocks at the
        ''' end, so callers never see an exception.
        ''' </summary>
        Public Sub AddWorkspaceItem(ByVal reportInfo As ReportInfo, ByVal fillMode As Common.Data.Connection.FillModes)
            Dim _frm As Form = Nothing
            Dim _facilityName As String

            Try

                Dim _displayName As String = reportInfo.DisplayName
                ' Only this lowered copy drives the Select Case branches. For example, "DataTable"
                ' matches the "datatable" case.
                Dim _reportType As String = reportInfo.ReportType.ToLower()

                If _Workspace Is Nothing Then CreateWorkspace()

                Select Case _reportType
                    Case "systemtable", "referencetable", "datatable"

                        Dim _tableName As String = reportInfo.Name

                        ' A table that is already loaded and has no parent relation is not opened
                        ' twice: a hidden tab is shown again, and otherwise the user is told it
                        ' exists. A table that is the child of a relation falls through and gets a
                        ' new grid on the same table.
                        If _reportType.EndsWith("table") AndAlso _
                            _Workspace.Tables.Contains(_tableName) AndAlso _
                            _Workspace.Tables(_tableName).ParentRelations.Count = 0 Then
                            'Table already loaded and is not part of a dataview.. display it in UI

                            If tabbedMdiManager.HiddenTabs.Exists(_tableName) Then
                                tabbedMdiManager.HiddenTabs(_tableName).Show()
                                ' A re-shown tab counts as visible again, matching the decrement
                                ' in MDIChildClosing.
                                _VisibleForms += 1
                            Else
                                Message.Show(String.Format(My.BelvaTro.Resources.Table_Exist, _displayName))
                            End If

                            Return
                        Else
                            ' A table a dataview loaded is kept and opened as it is.
                            If Not _Workspace.Tables.Contains(_tableName) Then _Workspace.Tables.Add(_tableName)
                            ' The display name is stored as the table caption only when it differs
                            ' from the table name.
                            If Not String.Equals(_tableName, _displayName) Then _
                                _Workspace.Tables(_tableName).ExtendedProperties("Caption") = _displayName
                        End If

                        ' Enum.Parse is given the original-case ReportType, not the lowered copy,
                        ' and it is case-sensitive here, so the text must match an
                        ' OpenDialog.Category member exactly or the parse throws.
                        Dim _grid As New ReportGrid(Database.Connection, _Workspace, reportInfo.Name, _
                            CInt([Enum].Parse(GetType(OpenDialog.Category), reportInfo.ReportType)), fillMode)

                        AddHandler _grid.OpenWorkspaceItem, AddressOf AddWorkspaceItem

                        _frm = _grid
                        _frm.Name = _tableName
                        _frm.Text = _displayName

                        ' The facility name is stored on the table so that AddWorkspaceMdiForm
                        ' files the tab under that facility's explorer group. It falls back to the
                        ' connection's database name when no facility is selected.
                        If Not Database.Connection.SelectedFacility Is Nothing Then
                            _facilityName = Database.Connection.SelectedFacility.Name
                        Else
                            _facilityName = Database.Connection.Database
                        End If

                        _Workspace.Tables(_tableName).ExtendedProperties("FacilityName") = _facilityName

                        AddWorkspaceMdiForm(_frm)


                        ' The shared connection is closed once the grid has been built and docked.
                        If Not Database.Connection Is Nothing Then Database.Connection.Close()

                        ' Table types end here and skip the renaming and the generic display step
                        ' below.
                        Return
                End Select

                ' Every non-table type gets its name from GetNewWorkspaceItemName before any
                ' object is built. For a view, the new workspace table and the form both use this
                ' value.
                _displayName = GetNewWorkspaceItemName(_displayName)

                Select Case _reportType
                    Case "view"
                        ' The view's table is added under the adjusted display name, while the
                        ' grid is still given reportInfo.Name.
                        _Workspace.Tables.Add(_displayName)

                        _frm = New ReportGrid(Database.Connection, _Workspace, reportInfo.Name, _
                            CInt([Enum].Parse(GetType(OpenDialog.Category), reportInfo.ReportType)), fillMode)


                        If Not Database.Connection Is Nothing Then Database.Connection.Close()

                    Case "func", "proc"
                        Dim rd As New SyreRa.Common.Reports.ReportData(Database.Connection)
                        ' The checks run in order: grid interface first, then the type-name check,
                        ' then Form. If none match, _frm stays Nothing and nothing is shown.
                        Dim Report As SyreRa.Common.Reports.IExecutableReport = rd.GetExecutableReport(reportInfo)
                        If TypeOf Report Is SyreRa.Common.Reports.IGridReport Then
                            _frm = New ReportGrid(Database.Connection, DirectCast(Report, SyreRa.Common.Reports.IGridReport), _Workspace)
                        ElseIf Report.GetType.Name.Equals("DataDynamics.ActiveReports.ActiveReport3") Then
                            _frm = New SyreRa.Reports.Active.ReportViewer(Database.Connection, _displayName, Report)
                        ElseIf TypeOf Report Is Form Then
                            _frm = DirectCast(Report, Form)
                        End If

                    Case "class", "map", "xtab"
                        Dim rd As SyreRa.Common.Reports.ReportData = New SyreRa.Common.Reports.ReportData(Database.Connection)
                        Dim Report As Object = Nothing
                        ' A crosstab is built directly and not looked up, but it still goes
                        ' through the service unwrapping and parameter setup below.
                        If _reportType = "xtab" Then
                            Report = New CrosstabReport()
                        Else
                            Report = rd.GetExecutableReport(reportInfo)
                        End If

                        ' A report service is replaced by its IUserReport, so the checks below
                        ' test the user report and not the service.
                        If TypeOf Report Is IReportService Then
                            Report = DirectCast(Report, IReportService).IUserReport
                        End If

                        If TypeOf Report Is IExecutableReport Then
                            Dim _report As IExecutableReport = DirectCast(Report, IExecutableReport)

                            _report.Connection = Database.Connection
                            If _report.ReportInfo Is Nothing Then _report.ReportInfo = reportInfo

                            ' Parameters stored for the report take precedence. Only when there
                            ' are none are the report's own defaults resolved.
                            Dim Params As SyreRa.Common.Reports.ParameterCollection = rd.GetReportParameters(reportInfo)
                            If Not Params Is Nothing AndAlso Params.Count > 0 Then
                                _report.Parameters = Params
                            Else
                                If Not _report.Parameters Is Nothing Then
                                    For Each p As Parameter In _report.Parameters
                                        Dim v As String = p.DefaultValue
                                        ' A default beginning with "$" is run as a scalar query
                                        ' after dropping the "$" and putting the connection's
                                        ' FacilityId in place of "@facility_id". For example, with
                                        ' FacilityId 42, "$select max(x) from t where
                                        ' facility_id=@facility_id" runs with 42 and stores the
                                        ' result as text. A failing query is only written to debug
                                        ' output, and that parameter keeps its previous value.
                                        If v.StartsWith("$") Then
                                            Try
                                                p.Value = (_report.Connection.ExecuteScalar( _
                                                    v.Substring(1).Replace("@facility_id", _report.Connection.FacilityId.ToString()))).ToString()
                                            Catch ex As Exception
                                                Debug.WriteLine(ex.ToString)
                                            End Try
                                        End If
                                    Next
                                End If

                            End If
                            ' Only the typed alias is cleared; Report still refers to the same
                            ' object for the form selection below.
                            _report = Nothing
                        End If

                        ' ActiveReport3 instances reach the viewer through the explicit TypeOf
                        ' check, and IUserReport instances get a ReportExecutable host.
                        If TypeOf Report Is SyreRa.Common.Reports.IGridReport Then
                            _frm = New ReportGrid(Database.Connection, DirectCast(Report, SyreRa.Common.Reports.IGridReport), _Workspace)
                        ElseIf Report.GetType.Name.Equals("DataDynamics.ActiveReports.ActiveReport3") Then
                            _frm = New SyreRa.Reports.Active.ReportViewer(Database.Connection, _displayName, Report)
                        ElseIf TypeOf Report Is DataDynamics.ActiveReports.ActiveReport3 Then
                            _frm = New SyreRa.Reports.Active.ReportViewer(Database.Connection, _displayName, Report)
                        ElseIf TypeOf Report Is Common.Reports.IUserReport Then
                            _frm = New SyreRa.Reports.ReportExecutable(Database.Connection, DirectCast(Report, SyreRa.Common.Reports.IUserReport))
                        ElseIf TypeOf Report Is Form Then
                            _frm = DirectCast(Report, Form)
                        End If


                    Case "rpx"
                        ' The viewer is built from the stored object stream and does not look up
                        ' the report again.
                        _frm = New SyreRa.Reports.Active.ReportViewer(Database.Connection, _displayName, reportInfo.ObjectStream)

                    Case "form"

                        ' The form is created by assembly and type name in the current AppDomain.
                        ' If its constructor throws, the exception arrives wrapped in a
                        ' TargetInvocationException, which is handled below.
                        _frm = DirectCast(AppDomain.CurrentDomain.CreateInstanceAndUnwrap( _
                           reportInfo.AssemblyName, reportInfo.ObjectName), Form)

                        ' The created form must implement IDataEntryForm. Otherwise this cast
                        ' throws and the general Catch shows the error.
                        DirectCast(_frm, Common.Forms.IDataEntryForm).Connection = Database.Connection

                    Case Else

                        ' An unknown type is reported as an error and nothing is opened.
                        Message.Show(String.Format(My.BelvaTro.Resources.Unknown_Object_Type, _reportType), Common.Message.Type.Error)

                        Return
                End Select

                If Not _frm Is Nothing Then
                    _frm.Name = _displayName
                    _frm.Text = _displayName

                    ' A form that shows in the taskbar opens as a separate owned window and is not
                    ' added to the tabs, the explorer or the visible count.
                    If _frm.ShowInTaskbar Then
                        _frm.Show(Me)
                        _activeForm = _frm
                    Else
                        AddWorkspaceMdiForm(_frm)
                    End If

                End If
            Catch tEx As System.Reflection.TargetInvocationException
                ' A license failure raised inside a reflected constructor is unwrapped so it shows
                ' the evaluation dialog, the same as a direct LicenseException.
                If Not tEx.InnerException Is Nothing AndAlso TypeOf tEx.InnerException Is SyreRa.Registration.LicenseException Then
                    Dim x As SyreRa.Registration.LicenseException = DirectCast(tEx.InnerException, SyreRa.Registration.LicenseException)
                    Evaluation.ShowEvaluation(x.License, Me, False)
                Else
                    Message.Show(tEx)
                End If
            Catch x As SyreRa.Registration.LicenseException
                'This means we're using an evaluation and the product has expired. Display the activation wizard.
                Evaluation.ShowEvaluation(x.License, Me, False)

            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub


        ''' <summary>
        ''' Also the handler for IGridForm.AddForm, so grids can dock forms they create.
        ''' </summary>
        Private Sub AddWorkspaceMdiForm(ByVal frm As Form)
            If _Workspace Is Nothing Then CreateWorkspace()
            Dim facilityName As String

            ' An empty name, or one starting with "Report", is replaced by the caption so that tab
            ' and explorer keys are readable.
            If String.IsNullOrEmpty(frm.Name) OrElse frm.Name.StartsWith("Report") Then
                frm.Name = frm.Text
            End If

            ' A form whose name matches a workspace table keeps that name, which keeps it linked
            ' to the table's FacilityName and lets RemoveWorkspace find its tab and item by table
            ' name. Any other name is adjusted by GetNewWorkspaceItemName.
            If Not _Workspace.Tables.Contains(frm.Name) Then frm.Name = GetNewWorkspaceItemName(frm.Name)
            frm.Text = GetNewWorkspaceItemText(frm.Text)


            If frm.ShowInTaskbar Then
                frm.Show()
                frm.Activate()
                frm.BringToFront()
                _activeForm = frm
            Else
                'Checks to see if the form implements IGridForm. If it does, get the grid and add the FindReplace, AddForm and GetItemName event handlers to allow the form to call them when its toolbar buttons are clicked.
                Dim _type As Type = frm.GetType()
                Dim _interfaceFilter As New TypeFilter(AddressOf FindInterfaceFilter)
                ' FindInterfaces applies FindInterfaceFilter to every interface of the form's
                ' type, matching on the full interface name given as criteria.
                Dim _found() As System.Type = _type.FindInterfaces(_interfaceFilter, "SyreRa.Reports.Forms.IGridForm")
                If _found.Length > 0 Then
                    Dim _IGrid As SyreRa.Reports.Forms.IGridForm = DirectCast(frm, SyreRa.Reports.Forms.IGridForm)
                    Dim _grid As UltraGrid = _IGrid.Grid

                    AddHandler _IGrid.FindReplace, AddressOf FindReplace
                    AddHandler _IGrid.AddForm, AddressOf AddWorkspaceMdiForm
                    AddHandler _IGrid.GetItemName, AddressOf GetItemName
                    _IGrid = Nothing

                    If TypeOf frm Is ReportGrid Then
                        ' Only ReportGrid and ReportExecutable forms that also implement IGridForm
                        ' get the Closing handler that lowers _VisibleForms.
                        AddHandler frm.Closing, AddressOf MDIChildClosing
                        AddHandler DirectCast(frm, ReportGrid).toolbarManager.ToolClick, AddressOf MDIChildToolClick
                    End If

                    If TypeOf frm Is ReportExecutable Then
                        AddHandler frm.Closing, AddressOf MDIChildClosing
                    End If

                    ' The grid collection is created from the first grid and then that grid is
                    ' also added under the form's caption.
                    If _WorkspaceGrids Is Nothing Then _WorkspaceGrids = New Common.Forms.UltraGrids(_grid)
                    _WorkspaceGrids.Add(frm.Text, _grid)
                End If

                frm.MdiParent = Me

                ' The facility comes from the table property set in AddWorkspaceItem when present.
                ' Otherwise it is the selected facility, or else _Database.Name.
                If _Workspace.Tables.Contains(frm.Name) AndAlso _
                    _Workspace.Tables(frm.Name).ExtendedProperties.Contains("FacilityName") Then

                    facilityName = _Workspace.Tables(frm.Name).ExtendedProperties("FacilityName").ToString()
                Else
                    If Not _Database.Connection.SelectedFacility Is Nothing Then
                        facilityName = _Database.Connection.SelectedFacility.Name
                    Else
                        facilityName = _Database.Name
                    End If
                End If

                Dim i As Integer = 0

                ' When no group key matches, the loop ends with i equal to Groups.Count, which
                ' signals that a new group is needed. For example, with 3 groups and no match, i
                ' is 3; with no groups at all, i is 0 and equals Count.
                For i = 0 To WorkspaceExplorer.Groups.Count - 1
                    If WorkspaceExplorer.Groups.Item(i).Key = facilityName Then Exit For
                Next

                If i = WorkspaceExplorer.Groups.Count Then
                    WorkspaceExplorer.Groups.Add(facilityName)
                    WorkspaceExplorer.Groups.Item(facilityName).Text = facilityName
                End If

                ' Activating the group makes it the ActiveGroup that the With block below edits.
                WorkspaceExplorer.Groups.Item(facilityName).Active = True

                With WorkspaceExplorer.ActiveGroup
                    .ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.False
                    ' The explorer item is keyed by form name and carries the form in Tag. An
                    ' existing item is not added again, but its icon is still refreshed.
                    If Not .Items.Exists(frm.Name) Then .Items.Add(frm.Name, frm.Text).Tag = frm
                    .Expanded = True
                    .Items(frm.Name).Settings.AppearancesSmall.Appearance.Image = frm.Icon.ToBitmap()
                End With


                frm.Show()
                ' Counts docked forms; MDIChildClosing and the re-shown tab path adjust the same
                ' counter.
                _VisibleForms += 1


                If TypeOf frm Is SyreRa.Reports.Forms.IGridForm Then
                    ' In the "Table" fill mode, FilteredColumns is forced on. In every other case,
                    ' new grids take the window-wide _Filter state that MDIChildToolClick keeps.
                    If Not _OpenDialog Is Nothing AndAlso _OpenDialog.SelectedFillMode.Equals("Table") Then
                        'If we're opening a view all columns should be shown (unfiltered due to field definitions)
                        DirectCast(frm, SyreRa.Reports.Forms.IGridForm).FilteredColumns = True
                    Else
                        DirectCast(frm, SyreRa.Reports.Forms.IGridForm).FilteredColumns = _Filter
                    End If

                    DirectCast(frm, SyreRa.Reports.Forms.IGridForm).FixedColumns = _Pin
                End If

                ' The tab key is set to the form caption, and RemoveWorkspace later looks up tabs
                ' by this key.
                With tabbedMdiManager.TabFromForm(frm)
                    .Key = frm.Text
                    .Activate()
                    .Show()
                End With

                _activeForm = frm
            End If

        End Sub

        Private Sub MDIChildClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

            ' Runs on every Closing event without checking e.Cancel, so a cancelled close still
            ' lowers the count.
            _VisibleForms -= 1

        End Sub

        ''' <summary>
        ''' Keeps Pin and Filter the same across all grid children and records the state for grids
        ''' opened later.
        ''' </summary>
        Private Sub MDIChildToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs)
            Dim k As String = e.Tool.Key

            If k = "Pin" Then
                For Each child As Form In MdiChildren
                    If TypeOf child Is SyreRa.Reports.Forms.IGridForm Then
                        'If this is the child that raised the event, we've already set the value
                        If UltraToolbarsManager.FromForm(child) Is sender Then Continue For
                        'Set the freeze/thaw property of the child form to be the same as this one
                        DirectCast(child, SyreRa.Reports.Forms.IGridForm).FixedColumns = DirectCast(e.Tool, StateButtonTool).Checked
                    End If
                Next
                _Pin = DirectCast(e.Tool, StateButtonTool).Checked
            ElseIf k = "Filter" Then
                For Each child As Form In MdiChildren
                    If TypeOf child Is SyreRa.Reports.Forms.IGridForm Then
                        'If this is the child that raised the event, we've already set the value
                        If UltraToolbarsManager.FromForm(child) Is sender Then Continue For
                        'Set the filter property of the child form to be the same as this one
                        DirectCast(child, SyreRa.Reports.Forms.IGridForm).FilteredColumns = CBool(e.Tool.SharedProps.Tag)
                    End If
                Next
                _Filter = CBool(e.Tool.SharedProps.Tag)
            End If
        End Sub
        ''' <summary>
        ''' Used as the TypeFilter for FindInterfaces and does a case-sensitive comparison of the
        ''' interface's full name with the criteria string.
        ''' </summary>
        Private Function FindInterfaceFilter(ByVal interfaceType As Type, ByVal criteria As Object) As Boolean
            If interfaceType.ToString = criteria.ToString Then
                Return True
            Else
                Return False
            End If
        End Function

#End Region

#Region " Methods to handle working in the workspace and the UI "

        Public Sub RemoveWorkspace()

            Try

                ' Relations are cleared before table constraints, because removing a unique
                ' constraint that a relation still uses throws in ADO.NET.
                If _Workspace.Relations.Count > 0 Then _Workspace.Relations.Clear()

                For i As Integer = _Workspace.Tables.Count - 1 To 0 Step -1
                    Dim t As DataTable = _Workspace.Tables(i)
                    If t.Constraints.Count > 0 Then t.Constraints.Clear()

                    ' Each table's tab and explorer item are found by table name, which matches
                    ' the keys set in AddWorkspaceMdiForm.
                    Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = tabbedMdiManager.TabFromKey(t.TableName)
                    If Not tab Is Nothing Then tab.Dispose()

                    Dim item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = _
                        WorkspaceExplorer.GetItemByKey(t.TableName)
                    If Not item Is Nothing Then
                        item.Group.Items.Remove(item)
                        item.Dispose()
                    End If
                Next

                If Not WorkspaceExplorer.ActiveGroup Is Nothing Then
                    With WorkspaceExplorer.ActiveGroup
                        If .Items.Count > 0 Then
                            ' Runs backwards because removing an item shifts the indexes of those
                            ' after it. This catches remaining items whose text differs from any
                            ' table name.
                            For i As Integer = .Items.Count - 1 To 0 Step -1

                                Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = tabbedMdiManager.TabFromKey(.Items(i).Text)
                                If Not tab Is Nothing Then tab.Dispose()

                                Dim item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = _
                                    WorkspaceExplorer.GetItemByKey(.Items(i).Text)

                                If Not item Is Nothing Then
                                    item.Group.Items.Remove(item)
                                    item.Dispose()
                                End If
                            Next
                        End If


                    End With
                End If

                If Me.MdiChildren.Length > 0 Then
                    ' MdiChildren returns an array, so disposing the children while looping over
                    ' it does not change the loop.
                    For Each _frm As Form In Me.MdiChildren
                        _frm.Dispose()
                    Next
                End If
                WorkspaceExplorer.Groups.Clear()
                HideWorkspaceExplorer()

                If Not _WorkspaceGrids Is Nothing Then _WorkspaceGrids.Clear()

                Try
                    ' A failing Dispose is ignored; in that case _Workspace is not set to Nothing.
                    _Workspace.Dispose()
                    _Workspace = Nothing
                Catch
                    'do nothing here...
                End Try

            Catch x As Exception
                Message.Show(x)
            End Try
        End Sub
#End Region

#Region " Methods to handle the MRU List "

        Private Sub SaveMRUList(ByVal FileName As String)

            ' FileInfo.FullName turns the path into an absolute one, so the same file opened by a
            ' relative path and by an absolute path maps to one MRU key.
            Dim _file As New System.IO.FileInfo(FileName)

            Try
                Dim _mruTool As ListTool = DirectCast(toolbarManager.Tools("File.MRUList"), ListTool)
                _mruTool.MaxItemsToDisplay = 5

                ' An existing entry is removed and reinserted at the top, so reopening a file
                ' moves it to the front and never duplicates it; the list displays at most 5
                ' entries.
                If _mruTool.ListToolItems.Exists(_file.FullName) Then
                    _mruTool.ListToolItems.Remove(_mruTool.ListToolItems(_file.FullName))
                End If
                _mruTool.ListToolItems.Insert(0, _file.FullName, _file.Name)
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

#End Region

#Region " Methods to handle features when the application form is closing "

        Private Sub Application_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles Me.Closing
            Try
                ' Pending edits in every ReportGrid child are saved first. A failure is shown but
                ' does not cancel the close, and favorites and toolbar layout are still saved
                ' afterwards.
                If Me.MdiChildren.Length > 0 Then
                    For Each _form As Form In Me.MdiChildren
                        If TypeOf _form Is ReportGrid Then DirectCast(_form, ReportGrid).SaveChanges()
                    Next
                End If


            Catch ex As Exception
                Message.Show(ex)
            End Try

            SaveFavorites()

            SaveToolbarConfig()

        End Sub

        Private Sub SaveToolbarConfig()
            Try
                ' The layout is saved against the executing assembly; any error is only written to
                ' debug output.
                Common.Forms.ToolbarLayout.SaveToolbarLayout(System.Reflection.Assembly.GetExecutingAssembly, _
                toolbarManager)
            Catch ex As Exception
                Debug.WriteLine(ex.ToString)
                'ignore errors
            End Try
        End Sub

        ''' <summary>
        ''' Appends favorites that are not yet stored, starting at index Favorite_Total, and then
        ''' writes back the new total. For example, with a stored total of 3 and two new buttons,
        ''' the buttons go to indexes 3 and 4 and the total becomes 5.
        ''' </summary>
        Private Sub SaveFavorites()
            Try
                Dim totalFavorites As Object = _CurrentUser.GetValue("Favorite_Total")
                Dim count As Integer
                ' A missing total converts to an empty string, so the count starts at 0.
                If Not String.IsNullOrEmpty(CStr(totalFavorites)) Then
                    count = Convert.ToInt32(totalFavorites)
                End If
                Dim favoritesTool As PopupMenuTool = _
                    DirectCast(toolbarManager.Tools("Favorites"), PopupMenuTool)

                Dim info As ReportInfo
                For i = 0 To favoritesTool.Tools.Count - 1
                    If TypeOf favoritesTool.Tools(i) Is ButtonTool Then
                        Dim tool As ToolBase = favoritesTool.Tools(i)

                        ' Already stored keys are skipped, so saving twice does not duplicate a
                        ' favorite.
                        If Not ToolExists(tool.Key) Then
                            info = DirectCast(favoritesTool.Tools(i).SharedProps.Tag, ReportInfo)
                            SaveToSettings(tool.SharedProps.Caption, info.Name, tool.GetType().Name, _
                                            favoritesTool.Key, count)
                            _CurrentUser.SetValue("Favorite_Id_" & count, Convert.ToString(info.Id))
                            _CurrentUser.SetValue("Favorite_Type_" & count, info.ReportType)
                            _CurrentUser.SetValue("Favorite_Assembly_" & count, info.AssemblyName)
                            _CurrentUser.SetValue("Favorite_ObjectName_" & count, info.ObjectName)

                            count += 1
                        End If
                        tool = Nothing
                    Else
                        ' A submenu is handed to AddTool, which returns the next free index so
                        ' numbering continues across nested menus.
                        count = AddTool(DirectCast(favoritesTool.Tools(i), PopupMenuTool), count, favoritesTool)
                    End If
                Next
                _CurrentUser.SetValue("Favorite_Total", count.ToString())
            Catch ex As Exception
                Debug.WriteLine(ex.ToString)
                'ignore errors
            End Try
        End Sub

        ''' <summary>
        ''' Looks for key among the stored Favorite_Key_0 to Favorite_Key_(total-1) entries; a
        ''' missing total converts to 0 and gives False. Any read or conversion error is logged and
        ''' also gives False.
        ''' </summary>
        Private Function ToolExists(ByVal key As String) As Boolean
            Try
                Dim favoriteCount As Integer = Convert.ToInt32(_CurrentUser.GetValue("Favorite_Total"))
                For i = 0 To favoriteCount - 1
                    If _CurrentUser.GetValue("Favorite_Key_" + CStr(i)) = key Then
                        Return True
                    End If
                Next
            Catch ex As Exception
                _Log.Error(ex.Message, ex)
            End Try
            Return False
        End Function

#End Region

    End Class
End Namespace
