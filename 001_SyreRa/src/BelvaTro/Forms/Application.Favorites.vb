' Keeps the main application form's favourite reports, its workspace-explorer launcher, exit
' confirmation and licence release, and also declares the licence types and control fields the
' form uses. AddFavoriteReport asks the user for a name and folder through the Favorites dialog.
' It mirrors the chosen tree path as nested PopupMenuTools under the "Favorites" menu, then adds a
' ButtonTool that carries the ReportInfo in its Tag. AddTool walks such a menu tree depth-first
' and writes each entry to per-user settings under numbered keys through SaveToSettings. It
' threads the next free number through each call. FormClosing releases the LimnoLicense held in
' _License unless the close is cancelled.
Imports SyreRa.Common
Imports SyreRa.EQuIS.Forms
Imports SyreRa.Common.Data
Imports SyreRa.Common.Data.Connection
Imports SyreRa.Common.Reports
Imports SyreRa.Reports
Imports SyreRa.Registration
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree

Namespace BelvaTro

    Namespace Forms
    ''' <summary>
    '''Represents and application object
    '''</summary>
        Partial Public Class Application

#Region "Private Members"
            ''' <summary>
            ''' Per-user settings store that receives every Favorite_* key, so it must be assigned
            ''' before SaveToSettings or AddTool runs.
            ''' </summary>
            Private _CurrentUser As CurrentUser
            ''' <summary>
            ''' Pin state that is copied onto the "Pin" state button of a ReportGrid each time one
            ''' is activated from the explorer.
            ''' </summary>
            Private _Pin As Boolean
            ''' <summary>
            ''' Licence held while the form is open; FormClosing releases it and sets it to Nothing.
            ''' </summary>
            Private _License As LimnoLicense
#End Region

            ''' <summary>
            ''' Wrapper function for adding a tool to the registry
            ''' </summary>
            ''' <param name="caption">The name the tool will be given for the user to see</param>
            ''' <param name="key">The value which allows us to differentiate user favorites from standard tools</param>
            ''' <param name="type">the type which tells which assembly most likely contains the tool</param>
            ''' <param name="parent">the parent which tells which type of report (Data Exchange, Reports, Google, BelvaTro Reports, etc)</param>
            ''' <param name="index">the existing count of favorite tools</param>
            Public Sub SaveToSettings(ByVal caption As String, ByVal key As String, ByVal type As String, ByVal parent As String, ByVal index As Integer)

                ' Each key ends with the index, so writing the same index twice overwrites the
                ' earlier entry; for example, index 3 writes Favorite_Caption_3 through
                ' Favorite_Parent_3, and the caller decides the numbering.
                _CurrentUser.SetValue("Favorite_Caption_" & index, caption)
                _CurrentUser.SetValue("Favorite_Key_" & index, key)
                _CurrentUser.SetValue("Favorite_ToolType_" & index, type)
                _CurrentUser.SetValue("Favorite_Parent_" & index, parent)

            End Sub

            ''' <summary>
            ''' Saves the popup itself first, then each child in order, and returns the next unused
            ''' index. Button children also get Id, Type, Assembly and ObjectName keys from their
            ''' ReportInfo, and sub-menus recurse with this popup as their parent. For example, a
            ''' new popup holding two new buttons, started at 0, is written at 0, the buttons at 1
            ''' and 2, and the call returns 3.
            ''' </summary>
            Private Function AddTool(ByVal poptool As PopupMenuTool, ByVal index As Integer, ByVal parentTool As PopupMenuTool) As Integer
                ' Anything whose key ToolExists reports is skipped without using up a number.
                If Not ToolExists(poptool.Key) Then
                    'Save the "Information" about a report to the registry
                    SaveToSettings(poptool.SharedProps.Caption, poptool.Key, poptool.GetType.Name, parentTool.Key, index)
                    ' The index only moves when something was written, so the saved numbers stay
                    ' contiguous.
                    index += 1
                End If

                For j As Integer = 0 To poptool.Tools.Count - 1
                    ' Any child that is not a ButtonTool is handled as a sub-menu in the Else
                    ' branch.
                    If TypeOf poptool.Tools(j) Is ButtonTool Then
                        Dim tool As ToolBase = poptool.Tools(j)

                        If Not ToolExists(tool.Key) Then
                            ' The Tag must hold a ReportInfo, as AddFavoriteReport stores when it
                            ' creates a favourite button.
                            Dim info As ReportInfo = CType(poptool.Tools(j).SharedProps.Tag, ReportInfo)

                            'Save the "Information" about a report to the registry
                            SaveToSettings(tool.SharedProps.Caption, info.Name, tool.GetType.Name, poptool.Key, index)

                            _CurrentUser.SetValue("Favorite_Id_" & index, Convert.ToString(info.Id))
                            _CurrentUser.SetValue("Favorite_Type_" & index, info.ReportType)
                            _CurrentUser.SetValue("Favorite_Assembly_" & index, info.AssemblyName)
                            _CurrentUser.SetValue("Favorite_ObjectName_" & index, info.ObjectName)

                            index += 1
                        End If
                    Else
                        'When we see a sub menu item, recursively call ourselves again to add
                        'each item from within the sub menu
                        Dim newtool As PopupMenuTool = CType(poptool.Tools(j), PopupMenuTool)
                        ' Passing the index in and taking the result back keeps one numbering
                        ' sequence across every nesting level.
                        index = AddTool(newtool, index, poptool)
                    End If
                Next

                Return index

            End Function

#Region "Launcher"

            ''' <summary>
            ''' Activates the MDI tab whose key matches the clicked item's text. A hidden tab is
            ''' shown again; a visible one is selected. If the result is a ReportGrid, its Pin
            ''' button is then synced with _Pin.
            ''' </summary>
            Private Sub WorkspaceExplorer_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles WorkspaceExplorer.ItemClick
                Try

                    With tabbedMdiManager
                        If .TabGroups.Count > 0 Then
                            ' When tabs exist but none, visible or hidden, matches the item's
                            ' text, the click does nothing.
                            If Not .TabGroups(0).Tabs.Exists(e.Item.Text) AndAlso Not .HiddenTabs.Exists(e.Item.Text) Then
                                Exit Sub
                            End If
                        End If
                    End With

                    If (tabbedMdiManager.HiddenTabs.Exists(e.Item.Text)) Then
                        tabbedMdiManager.HiddenTabs.Item(e.Item.Text()).Show()
                        ' Keeps the visible-form count in step when a hidden tab is brought back.
                        _VisibleForms += 1
                    Else
                        tabbedMdiManager.TabGroups(0).SelectedTab = tabbedMdiManager.TabGroups(0).Tabs(e.Item.Text())
                    End If

                    If TypeOf tabbedMdiManager.TabGroups(0).SelectedTab.Form Is ReportGrid Then
                        Dim reportForm As ReportGrid = CType(tabbedMdiManager.TabGroups(0).SelectedTab.Form, ReportGrid)

                        ' Gives every report grid opened from the explorer the same pin state.
                        CType(reportForm.toolbarManager.Tools("Pin"), StateButtonTool).Checked = _Pin
                    End If
                Catch ex As Exception
                    ' Errors are shown to the user and not passed to the caller.
                    Message.Show(ex)
                End Try
            End Sub

#End Region

#Region "Form Level Events"
            Private Sub Application_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

            End Sub

            Private Sub Application_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

                ' An exception from the prompt or from Release is swallowed with e.Cancel still
                ' False, so the form goes on closing.
                Try
                    ' A close from Application.Exit always goes ahead. While ConfirmBeforeExiting
                    ' is on, any other close asks first; unless the user answers Yes it is
                    ' cancelled and the licence is kept.
                    If Not e.CloseReason = CloseReason.ApplicationExitCall AndAlso Options.Current.ConfirmBeforeExiting AndAlso _
                        Message.Show(My.BelvaTro.Resources.Resources.Confirm_Exit, Message.Type.Information, , MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                        e.Cancel = True
                    Else
                        If _License IsNot Nothing Then
                            _License.Release()
                            ' Clearing the field stops a later close event from releasing the same
                            ' licence again.
                            _License = Nothing
                        End If
                    End If
                Catch
                    'nothing
                End Try
            End Sub

#End Region


#Region "Favorites"
            ''' <summary>
            ''' Shows the Favorites dialog and, unless it is cancelled, builds popup menus along the
            ''' selected folder path. It then creates or reuses a ButtonTool keyed by
            ''' reportInfo.Name and adds it to the deepest popup. The user is told whether it was
            ''' added or was already there.
            ''' </summary>
            Private Sub AddFavoriteReport(ByVal reportInfo As ReportInfo, ByVal fillMode As FillModes)

                Dim f As New SyreRa.Common.Forms.Favorites(reportInfo.DisplayName)
                f.ShowDialog(Me)

                If f.Cancel = False Then
                    Try
                        Dim poptool As PopupMenuTool = CType(toolbarManager.Tools("Favorites"), PopupMenuTool)

                        'Checking to see if an entry exists in the TreeView and if one does so that the new 
                        'entry can be created at that point.
                        '-------------------------------------------------------------------------------------
                        If (Not f.ultraTree Is Nothing) Then
                            Dim tree As UltraTree = f.ultraTree

                            If (tree.SelectedNodes.Count > 0) Then
                                Dim node As UltraTreeNode = tree.SelectedNodes.Item(0)

                                If (Not node.IsRootLevelNode) Then
                                    ' FullPath is split on backslashes and the walk starts at
                                    ' tree.Nodes(0), so segments(0), the root's own text, is
                                    ' skipped. A path "Root\Water\Lakes" gives passes for Water
                                    ' (i=1) and then Lakes (i=2).
                                    Dim segments As String() = node.FullPath.Split("\")
                                    node = tree.Nodes(0)
                                    Dim i As Integer

                                    For i = 1 To segments.Length - 1
                                        Dim subTool As PopupMenuTool
                                        ' The key is the segment text followed by the child node's
                                        ' full path, e.g. "Lakes" & "Root\Water\Lakes". Folders
                                        ' with the same name under different parents therefore
                                        ' become separate tools.
                                        If (Not toolbarManager.Tools.Exists(segments(i) & node.Nodes(segments(i)).FullPath)) Then
                                            subTool = New PopupMenuTool(segments(i) & node.Nodes(segments(i)).FullPath)
                                            subTool.SharedProps.Caption = segments(i)
                                            toolbarManager.Tools.Add(subTool)
                                        Else
                                            subTool = CType(toolbarManager.Tools(segments(i) & node.Nodes.Item(segments(i)).FullPath), PopupMenuTool)
                                        End If
                                        'This checks first if there has been an entry for the new item created under this node
                                        '-------------------------------------------------------------------------------------
                                        If (Not poptool.Tools.Exists(segments(i) & node.Nodes.Item(segments(i)).FullPath)) Then
                                            ' Puts an instance of the shared tool into the current
                                            ' menu, once only.
                                            poptool.Tools.AddTool(segments(i) & node.Nodes.Item(segments(i)).FullPath)
                                        End If
                                        ' Step one level down in both the menu and the tree before
                                        ' the next segment.
                                        poptool = subTool
                                        node = node.Nodes(segments(i))
                                    Next
                                End If
                            End If
                        End If

                        'If the original tab or top item doesn't exist, we add it.
                        '---------------------------------------------------------
                        Dim tool As ButtonTool
                        ' Buttons are shared by report name, so a report added again reuses the
                        ' first tool, keeping its caption and image.
                        If Not toolbarManager.Tools.Exists(reportInfo.Name) Then
                            tool = New ButtonTool(reportInfo.Name)
                            tool.SharedProps.Caption = f.FavoriteName
                            tool.SharedProps.Tag = reportInfo
                            ' The small image is picked by report type through OpenDialog's index
                            ' lookup.
                            tool.SharedProps.AppearancesSmall.Appearance.Image = imageList16.Images(OpenDialog.GetImageIndex(reportInfo.ReportType))

                            toolbarManager.Tools.Add(tool)
                        Else
                            tool = CType(toolbarManager.Tools(reportInfo.Name), ButtonTool)
                        End If

                        'If the general item does not exist in the collection of tools
                        '-------------------------------------------------------------
                        If Not poptool.Tools.Exists(reportInfo.Name) Then
                            ' The report is listed once per folder; adding it again only shows the
                            ' "already exists" message.
                            poptool.Tools.AddTool(reportInfo.Name)
                            Message.Show(My.BelvaTro.Resources.Resources.Favorites_Item_Added)
                        Else
                            Message.Show(My.BelvaTro.Resources.Resources.Favorites_Item_Already_Exists)
                        End If
                    Catch ex As Exception
                        Message.Show(ex)
                    End Try
                End If

                ' Reached whether the user cancelled, succeeded or hit a caught error.
                f.Dispose()
            End Sub


#End Region

            Private Sub toolbarManager_AfterCustomizeDialogClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolbarManager.AfterCustomizeDialogClosed
                ' Saves the toolbar layout each time the user closes the customize dialog.
                SaveToolbarConfig()
            End Sub

            Private Sub toolbarManager_ToolbarModified(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolbarModifiedEventArgs) Handles toolbarManager.ToolbarModified
            End Sub

            Private Sub WorkspaceExplorer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WorkspaceExplorer.KeyDown
                ' Delete removes the active item from its group in the explorer only; nothing here
                ' updates saved settings.
                If e.KeyCode = Keys.Delete Then
                    If Not WorkspaceExplorer.ActiveItem Is Nothing Then
                        WorkspaceExplorer.ActiveItem.Group.Items.Remove(WorkspaceExplorer.ActiveItem)
                    End If
                End If
            End Sub

            ''' <summary>
            ''' Shows pane 0 of the dock manager only when the ShowWorkspaceExplorer option is on
            ''' and the pane is hidden, and makes it the selected tab.
            ''' </summary>
            Private Sub ShowWorkspaceExplorer()

                If Options.Current.ShowWorkspaceExplorer Then
                    With dockManager.ControlPanes(0)
                        If Not .IsVisible Then
                            .Show()
                            .IsSelectedTab = True
                        End If
                    End With
                End If

            End Sub

            ''' <summary>
            ''' Hides pane 0 whatever the option says, and clears its selected-tab flag.
            ''' </summary>
            Private Sub HideWorkspaceExplorer()

                With dockManager.ControlPanes(0)
                    If .IsVisible Then
                        .Close()

                        .IsSelectedTab = False
                    End If
                End With

            End Sub

            ''' <summary>
            ''' Sending the form back and then to the front raises it in the z-order; layout is
            ''' suspended around the pair, and any error is ignored.
            ''' </summary>
            Private Sub ForceToFront()
                Try
                    SuspendLayout()
                    SendToBack()
                    BringToFront()
                    ResumeLayout()
                Catch
                    'do nothing;
                End Try
            End Sub
        End Class

        ''' <summary>
        ''' This is the BelvaTro licence for a connection. The main form releases it on close.
        ''' </summary>
        Public Class LimnoLicense
            Inherits License

            ''' <summary>
            ''' Binds the licence to the BelvaTro application code and the given connection, with a
            ''' fixed title.
            ''' </summary>
            Public Sub New(CurrentConnection As Connection)
                MyBase.New(ApplicationCode.BelvaTro, CurrentConnection)
                Me.Title = "EQuIS 5 BelvaTro"
            End Sub

            Protected Overrides ReadOnly Property DemoLength() As Integer
                Get
                    ' Demo length is 30, in whatever unit the License base class applies.
                    Return 30
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Exception that keeps the licence so callers can read its status message; no text is
        ''' passed to the base Exception.
        ''' </summary>
        Public Class LicenseException
            Inherits Exception

            Private _License As License

            Public Sub New(license As License)
                _License = license
            End Sub

            ReadOnly Property StatusMessage() As String
                Get
                    ' Without a licence the status is an empty string.
                    If _License Is Nothing Then
                        Return String.Empty
                    End If
                    Return _License.StatusMessage
                End Get
            End Property
        End Class

        Partial Public Class Application
            Inherits SyreRa.Common.Forms.Form

#Region "Controls"
            ''' <summary>
            ''' WithEvents lets the Handles clauses in this class attach to these controls.
            ''' </summary>
            Public WithEvents toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
            Public WithEvents WorkspaceExplorer As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
            Public WithEvents dockManager As Infragistics.Win.UltraWinDock.UltraDockManager
            Public WithEvents tabbedMdiManager As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
            Friend WithEvents imageList16 As System.Windows.Forms.ImageList
#End Region
        End Class

    End Namespace
End Namespace
