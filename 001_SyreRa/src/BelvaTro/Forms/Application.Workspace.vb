' Handles the Application form's workspace: an in-memory DataSet that holds the tables the user
' has opened from the current database. Switching databases through the login form can offer to
' save the workspace, then discards it, points _Database at the new database and drops the cached
' open dialog so it is rebuilt for the new connection. Workspaces are written to and read from XML
' files, and reference-value tables can also be exported to a file. The explorer bar, the tabbed
' MDI manager, the workspace DataSet and _WorkspaceGrids are kept in step, keyed by the item's
' displayed name, when items are renamed or removed.
#Region " Imports "

Imports System.ComponentModel
Imports System.IO

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolBars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinExplorerBar

Imports SyreRa.Common
Imports SyreRa.EDP
Imports SyreRa.EQuIS
Imports SyreRa.EQuIS.Forms
Imports SyreRa.Reports.Library

#End Region

Namespace BelvaTro.Forms

    Partial Public Class Application
        Inherits SyreRa.Common.Forms.Form

#Region " Fields "

#End Region

#Region " 'Login Form Event Handlers "

        ''' <summary>
        ''' Raised by the login form when a database is chosen; also called directly by ShowLogin
        ''' after an automatic connection to the default facility.
        ''' </summary>
        Private Sub LoginForm_Open(ByVal database As String, ByVal facilityId As Integer)
            Try
                If _Workspace IsNot Nothing AndAlso _Workspace.Tables.Count > 0 Then
                    Dim save As Boolean = Message.Show(My.BelvaTro.Resources.Resources.Save_Workspace, Message.Type.Information, , MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1) = DialogResult.Yes
                    If save Then
                        ' A save that wrote nothing keeps the workspace and the open database.
                        If Not SaveWorkspace() Then Exit Sub
                        RemoveWorkspace()
                    End If
                End If
                ' This runs whether or not the user chose to save, so a switch that goes ahead
                ' always discards the current workspace.
                If _Workspace IsNot Nothing Then RemoveWorkspace()

                _Database = _Login.Databases(database)
                ' For an Integer, Nothing compares as 0, so a facility id of 0 leaves the
                ' connection's facility unchanged.
                If facilityId <> Nothing Then _Database.Connection.SelectFacility(facilityId)

                'added to handle changing of database
                If _OpenDialog IsNot Nothing Then _OpenDialog.Dispose()
                ' Clearing the reference makes OpenDataset build a new dialog on the new _Database
                ' connection.
                _OpenDialog = Nothing

            Catch ex As Exception
                Message.Show(ex)
            Finally
                ' Runs even if the switch failed, so the status bar shows whatever database is
                ' current; errors here are only logged, not shown.
                Try
                    If _License Is Nothing Then CheckLicense()
                    ShowStatus()
                Catch ex As Exception
                    _Log.Debug(ex.Message, ex)
                End Try
            End Try
        End Sub

        Private Sub sbMain_PanelClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinStatusBar.PanelClickEventArgs) Handles sbMain.PanelClick
            Select Case e.Panel.Index
                ' Only the first two status panels open the login; the status bar is refreshed
                ' only when the login reports success.
                Case 0, 1
                    If ShowLogin() Then ShowStatus()
            End Select
        End Sub

        ''' <summary>
        ''' Returns True when the default facility connects silently or the user confirms the login
        ''' dialog with OK; otherwise False.
        ''' </summary>
        Public Function ShowLogin() As Boolean
            Dim hasDefaultFacility As Boolean = False

            If _LoginForm Is Nothing Then
                _LoginForm = New SyreRa.EQuIS.Forms.Login(_Login)
                AddHandler _LoginForm.Open, AddressOf LoginForm_Open
                AddHandler _LoginForm.CreateDatabase, AddressOf LoginForm_CreateDatabase
                ' The default facility is checked only when the login form is first created, so
                ' every later call goes straight to the dialog.
                hasDefaultFacility = _LoginForm.DefaultFacility IsNot Nothing
            End If
            Dim success As Boolean = False

            If hasDefaultFacility Then
                success = _Login.Connect(_LoginForm.DefaultFacility.Connection, _LoginForm.DefaultFacility.DatabaseName)

                If success Then
                    LoginForm_Open(_LoginForm.DefaultFacility.DatabaseName, _LoginForm.DefaultFacility.FacilityID)
                    Return True
                End If
            End If

            If Not success Then
                _LoginForm.ShowDialog(Me)
                ' The dialog raises Open on success, so by the time this returns OK,
                ' LoginForm_Open has already switched the database.
                Return _LoginForm.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
            Return False
        End Function

#End Region

#Region " Reference Values "

        Private Sub ExportRefValues()
            Dim saveDialog As New SaveFileDialog
            Try
                With saveDialog
                    ' The suggested file is named after the database, for example a database named
                    ' Site1 gives Site1.rvf.
                    .InitialDirectory = Settings.GetLocalWorkingFolder(_Database.Connection)
                    .DefaultExt = "rvf"
                    .Filter = My.BelvaTro.Resources.Resources.File_Ref_Values_Filter
                    .FileName = String.Format("{0}.rvf", _Database.Name)
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        CreateRefValFile(.FileName)
                        Message.Show(My.BelvaTro.Resources.Resources.File_Ref_Values_Created, Message.Type.Information)
                    End If
                End With
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes every active row of each reference table to one XML file; errors are rethrown so
        ''' ExportRefValues does not report success.
        ''' </summary>
        Private Sub CreateRefValFile(ByVal FilePath As String)
            Dim j As Integer
            Dim i As Integer
            Dim sql As String
            Dim ds As New System.Data.DataSet("RVF")
            Dim tables As New System.Collections.ArrayList
            Dim tableOrder As New System.Collections.ArrayList

            Try
                tableOrder = _Database.Connection.GetTableOrder()

                For j = 0 To tableOrder.Count - 1
                    ' Only tables whose name starts with "rt_", in any case, are kept, and their
                    ' order follows GetTableOrder.
                    If tableOrder(j).ToString.Substring(0, 3).ToLower = "rt_" Then
                        tables.Add(tableOrder(j))
                    End If
                Next

                For j = 0 To tables.Count - 1
                    ' Only rows whose status_flag is 'A' are exported.
                    sql = "SELECT * From " & tables(j).ToString & " where status_flag='A'"
                    _Database.Connection.Fill(ds, tables(j).ToString, sql)
                    ' Relies on the filled tables sitting in ds at the same index j as in the
                    ' tables list.
                    For i = 0 To ds.Tables(j).Columns.Count - 1
                        ds.Tables(j).Columns(i).ColumnMapping = System.Data.MappingType.Attribute
                    Next
                Next
                ' The schema is written with the data so the file carries the column types.
                ds.WriteXml(FilePath, XmlWriteMode.WriteSchema)
                ds.Dispose()
            Catch ex As Exception
                ' The caller shows the error instead of reporting the file as created.
                Throw
            End Try
        End Sub

#End Region

#Region " Workspace Explorer "

        Private Sub CreateWorkspace()
            _Workspace = New DataSet(_Database.Name)
            ' The type is matched by name, so any connection class called OracleConnection makes
            ' table lookups in the workspace case-sensitive.
            If _Database.Connection.GetType.Name.Equals("OracleConnection") Then
                _Workspace.CaseSensitive = True
            End If
        End Sub

        Private Sub OpenWorkspace()
            Dim open As New System.Windows.Forms.OpenFileDialog
            Try
                With open
                    .DefaultExt = "wxml"
                    .Filter = My.BelvaTro.Resources.Resources.File_EQuIS_Workspace_Filter
                    .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My EQuIS Work"

                    ' Loading replaces the current workspace; see LoadWorkspace.
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK AndAlso .FileName.Length > 0 Then
                        LoadWorkspace(open.FileName)
                    End If
                End With
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

        Private Function SaveWorkspace() As Boolean

            Dim showExplorer As Boolean = Options.Current.ShowWorkspaceExplorer
            ' With the workspace explorer hidden this returns False without prompting, as it does
            ' when the dialog is cancelled; True only once the workspace is written.
            If Not showExplorer Then Return False

            Dim saveDialog As New System.Windows.Forms.SaveFileDialog

            Try
                With saveDialog
                    .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My EQuIS Work"
                    .DefaultExt = "wxml"
                    .Filter = My.BelvaTro.Resources.Resources.File_Workspace_And_RefValues_Filter
                    .FileName = "Workspace"
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ' The wait cursor is reset in Finally, even when writing fails.
                        Cursor.Current = Cursors.WaitCursor

                        ' Without a workspace no file is written and the function keeps its
                        ' default of False, though the path is still added to the MRU list.
                        If _Workspace IsNot Nothing Then
                            For Each f As System.Windows.Forms.Form In Me.MdiChildren
                                If TypeOf f Is SyreRa.Reports.ReportGrid Then
                                    Dim rg As SyreRa.Reports.ReportGrid = CType(f, SyreRa.Reports.ReportGrid)
                                    ' Grids whose caption starts with one of these table prefixes
                                    ' and have no rows yet are loaded first, so their data is in
                                    ' the workspace before it is written.
                                    Dim prefix As String = rg.Text.ToUpper.Substring(0, 3)
                                    Select Case prefix
                                        Case "RT_", "DT_", "VW_", "ST_", "AT_"
                                            If rg.ultraGrid.Rows.Count = 0 Then
                                                rg.LoadTableViewBackground()
                                            End If
                                    End Select
                                End If
                            Next
                            ' The file type is chosen from the extension the user typed or picked,
                            ' compared in lower case.
                            Select Case System.IO.Path.GetExtension(.FileName).ToLower
                                Case ".wxml"
                                    ' The DataSet name becomes the root element of the file and
                                    ' stays changed on the live workspace after saving.
                                    _Workspace.DataSetName = "WORKSPACE"
                                    _Workspace.WriteXml(.FileName, XmlWriteMode.WriteSchema)
                                Case ".rvf"
                                    _Workspace.DataSetName = "RVF"
                                    ' Setting every column to Attribute changes the live workspace
                                    ' tables too, so a later .wxml save also writes attributes.
                                    For Each table As System.Data.DataTable In _Workspace.Tables
                                        For Each column As System.Data.DataColumn In table.Columns
                                            column.ColumnMapping = System.Data.MappingType.Attribute
                                        Next
                                    Next
                                    _Workspace.WriteXml(.FileName, XmlWriteMode.IgnoreSchema)
                            End Select
                            ' Reached for any extension, including one that matches neither case
                            ' and writes no file.
                            SaveWorkspace = True
                        End If
                        SaveMRUList(saveDialog.FileName)
                    End If
                End With
            Catch ex As Exception
                ' On an exception the function returns False, so LoginForm_Open does not switch
                ' databases.
                Message.Show(ex.ToString(), SyreRa.Common.Message.Type.Information)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End Function

        ''' <summary>
        ''' Returns proposedName, or the first proposedName-1, -2 and so on that is neither a
        ''' workspace table name nor an explorer item key.
        ''' </summary>
        Public Function GetNewWorkspaceItemName(ByVal proposedName As String) As String
            Dim i As Integer = 1
            If _Workspace Is Nothing Then CreateWorkspace()

            GetNewWorkspaceItemName = proposedName
            ' Example: with tables "Results" and "Results-1" present, a request for "Results"
            ' returns "Results-2".
            Do While _Workspace.Tables.Contains(GetNewWorkspaceItemName) OrElse WorkspaceExplorer.GetItemByKey(GetNewWorkspaceItemName) IsNot Nothing
                GetNewWorkspaceItemName = proposedName & "-" & i.ToString()
                i += 1
            Loop
        End Function

        ''' <summary>
        ''' Same numbering as GetNewWorkspaceItemName, but uniqueness is checked only against MDI
        ''' tab keys.
        ''' </summary>
        Public Function GetNewWorkspaceItemText(ByVal proposedText As String) As String
            Dim i As Integer = 1
            If _Workspace Is Nothing Then CreateWorkspace()

            GetNewWorkspaceItemText = proposedText
            Do While tabbedMdiManager.TabFromKey(GetNewWorkspaceItemText) IsNot Nothing
                GetNewWorkspaceItemText = proposedText & "-" & i.ToString()
                i += 1
            Loop
        End Function


        Private Sub FindReplace(ByVal currentGrid As UltraGrid)
            ' Created once with the grid collection, workspace and connection present at that
            ' time; later calls reuse it.
            If _Find Is Nothing Then _Find = New SyreRa.Common.Forms.FindReplace(_WorkspaceGrids, _Workspace, Database.Connection)
            _Find.View(currentGrid.Name)
        End Sub

        ''' <summary>
        ''' Once a rename is accepted, the table name, tab key, form caption and item key are all
        ''' set to the new text, so later lookups by name keep matching.
        ''' </summary>
        Private Sub WorkspaceExplorer_ItemExitedEditMode(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles WorkspaceExplorer.ItemExitedEditMode
            Try
                If _Workspace.Tables.Contains(e.Item.Key) Then
                    _Workspace.Tables(e.Item.Key).TableName = e.Item.Text
                End If

                If tabbedMdiManager.TabFromKey(e.Item.Key) IsNot Nothing Then
                    ' The tab is re-keyed first, so the next line must find it by the new text.
                    tabbedMdiManager.TabGroups(0).Tabs.Item(e.Item.Key).Key = e.Item.Text
                    tabbedMdiManager.TabGroups(0).Tabs.Item(e.Item.Text).Form.Text = e.Item.Text
                End If

                ' The item key is updated last because the lines above still look the table and
                ' tab up by the old key.
                e.Item.Key = e.Item.Text
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Rejects a rename by restoring the original text instead of cancelling the edit.
        ''' </summary>
        Private Sub WorkspaceExplorer_ItemExitingEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableItemExitingEditModeEventArgs) Handles WorkspaceExplorer.ItemExitingEditMode
            Try
                ' Keeping the same name is allowed; only a different name that matches an existing
                ' table is refused.
                If Not e.EditedText.Equals(e.Item.Text) AndAlso _Workspace.Tables.Contains(e.EditedText) Then
                    Message.Show(My.BelvaTro.Resources.Resources.Table_Already_Exists, Message.Type.Exclamation)
                    e.EditedText = e.Item.Text
                ElseIf e.EditedText.Length = 0 Then
                    Message.Show(My.BelvaTro.Resources.Resources.Table_Provide_Valid_Name, Message.Type.Exclamation)
                    e.EditedText = e.Item.Text
                End If
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

        Private Sub WorkspaceExplorer_ItemRemoved(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles WorkspaceExplorer.ItemRemoved
            Try
                With tabbedMdiManager
                    Dim tab As MdiTab = Nothing
                    ' A tab may be hidden or in the first tab group; the hidden tabs are searched
                    ' first.
                    If .HiddenTabs.Exists(e.Item.Text) Then
                        tab = .HiddenTabs.Item(e.Item.Text)
                    ElseIf .TabGroups.Count > 0 AndAlso .TabGroups(0).Tabs.Exists(e.Item.Text) Then
                        tab = .TabGroups(0).Tabs.Item(e.Item.Text)
                    End If
                    If tab IsNot Nothing Then
                        With tab
                            ' The child form is closed before its tab.
                            .Form.Close()
                            .Close()
                        End With
                    End If
                End With

                ' The table is found by its name, or else by a "Caption" extended property equal
                ' to the item text; only the first caption match is removed.
                If _Workspace.Tables.Contains(e.Item.Text) Then
                    SyreRa.Common.Data.DataSetHelper.RemoveTable(_Workspace, _Workspace.Tables(e.Item.Text))
                Else
                    For Each t As System.Data.DataTable In _Workspace.Tables
                        If t.ExtendedProperties.Contains("Caption") Then
                            If t.ExtendedProperties("Caption").ToString.Equals(e.Item.Text) Then
                                SyreRa.Common.Data.DataSetHelper.RemoveTable(_Workspace, _Workspace.Tables(t.TableName))
                                Exit For
                            End If
                        End If
                    Next
                End If

                ' The grid entry is keyed by the item text, like the table and tab.
                If _WorkspaceGrids IsNot Nothing Then _WorkspaceGrids.Remove(e.Item.Text)

            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

        Private Sub WorkspaceExplorer_GroupRemoving(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles WorkspaceExplorer.GroupRemoving
            ' Each item has its own Try, so one failure is shown and the remaining items are still
            ' removed.
            For Each item As UltraExplorerBarItem In e.Group.Items
                Try
                    ' Unlike ItemRemoved, this removes the table directly, not through
                    ' DataSetHelper, and matches on table name only.
                    If _Workspace.Tables.Contains(item.Text) Then _Workspace.Tables.Remove(item.Text)

                    With tabbedMdiManager
                        If .TabGroups.Count > 0 AndAlso .TabGroups(0).Tabs.Exists(item.Text) Then .TabGroups(0).Tabs.Item(item.Text).Close()
                    End With

                    If _WorkspaceGrids IsNot Nothing AndAlso _WorkspaceGrids.Contains(item.Text) Then
                        _WorkspaceGrids.Remove(item.Text)
                    End If
                Catch ex As Exception
                    Message.Show(ex)
                End Try
            Next
        End Sub

        Private Sub tabbedMdiManager_TabSelected(sender As Object, e As MdiTabEventArgs) Handles tabbedMdiManager.TabSelected
            ' Keeps the explorer selection in step with the active tab; tabs with no matching item
            ' are ignored.
            Dim item As UltraExplorerBarItem = WorkspaceExplorer.GetItemByKey(e.Tab.Key)
            If item IsNot Nothing Then item.Checked = True
        End Sub

#End Region

#Region " Datasets  "

        ''' <summary>
        ''' Replaces any current workspace with the file's tables and opens one grid per table.
        ''' </summary>
        Public Sub LoadWorkspace(ByVal fileName As String)
            Try
                ShowWorkspaceExplorer()

                If _Workspace IsNot Nothing Then RemoveWorkspace()
                CreateWorkspace()
                ' ReadXml runs on a fresh DataSet, so case sensitivity for Oracle is already set
                ' before the tables arrive.
                _Workspace.ReadXml(fileName)

                For Each table As System.Data.DataTable In _Workspace.Tables
                    ' Accepting changes marks the loaded rows as unchanged, so they do not count
                    ' as edits.
                    table.AcceptChanges()
                    AddWorkspaceMdiForm(New SyreRa.Reports.ReportGrid(_Database.Connection, table))
                Next

                SaveMRUList(fileName)

            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

#End Region

#Region " Open Dialog "

        ''' <summary>
        ''' A negative category only refreshes the active form, without showing the dialog.
        ''' </summary>
        Private Sub OpenDataset(ByVal category As SyreRa.Reports.OpenDialog.Category)

            If _OpenDialog Is Nothing Then
                If _Workspace Is Nothing Then CreateWorkspace()
                _OpenDialog = New SyreRa.Reports.OpenDialog(_Database.Connection, _Workspace)
                ' Handlers are attached once, when the dialog is created, so they are not doubled
                ' on later calls.
                AddHandler _OpenDialog.OpenWorkspaceItem, AddressOf AddWorkspaceItem
                AddHandler _OpenDialog.AddFavorite, AddressOf AddFavoriteReport
                AddHandler _OpenDialog.OpenForm, AddressOf AddWorkspaceMdiForm
            End If

            Try

                ' Cleared so that only a form set while the dialog is open is activated below.
                _activeForm = Nothing
                If CType(category, Integer) >= 0 Then
                    _OpenDialog.SelectedCategory = category
                    If DialogResult.Cancel = _OpenDialog.ShowDialog(Me) Then
                        ForceToFront()
                    End If
                End If
                If _activeForm IsNot Nothing Then
                    _activeForm.Activate()
                    _activeForm.BringToFront()
                End If
            Catch ex As Exception
                Message.Show(ex)
            End Try
        End Sub

#End Region

#Region " GetItemName "

        ''' <summary>
        ''' Determines if there's an existing folder with the proposed name or if there's an existing table with the proposed name.
        ''' If a group exists with the proposed name, then this method appends "-#" to the name, where # indicates the number of items with this name plus one.
        ''' If a table exists with the proposed name, then this method appends "-#" to the table name, where # indicates the number of tables with this name plus one.
        ''' In the end, a unique table name is returned.
        ''' </summary>
        ''' <param name="ProposedName"></param>
        ''' <remarks></remarks>
        Friend Sub GetItemName(ByRef ProposedName As String)
            ' The result replaces the caller's variable through the ByRef parameter.
            ProposedName = GetNewWorkspaceItemName(ProposedName)
        End Sub

#End Region

    End Class
End Namespace
