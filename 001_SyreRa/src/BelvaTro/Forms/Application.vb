' Declares one part of a partial form class that inherits SyreRa.Common.Forms.Form and holds its
' Infragistics toolbar, status-bar and docking controls together with fields for a database,
' login, find-replace and workspace state. Its Dispose override releases the component container
' before handing cleanup to the base form, so the other parts of the class share these fields and
' rely on that teardown.
Imports SyreRa.Common
Imports SyreRa.Common.Forms
Imports SyreRa.Common.IO
Imports SyreRa.EQuIS
Imports SyreRa.EQuIS.Engine
Imports SyreRa.EQuIS.Engine.Lab
Imports SyreRa.EQuIS.Tools
Imports SyreRa.EQuIS.Forms
Imports SyreRa.Reports
Imports SyreRa.BelvaTro.Reports


Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDock


Namespace BelvaTro.Forms
    Partial Public Class Application
        Inherits SyreRa.Common.Forms.Form

#Region "Class Level Variables"

        ''' <summary>
        ''' Container for components owned by the form; Dispose releases it only when it was
        ''' created, since it may stay Nothing.
        ''' </summary>
        Private components As System.ComponentModel.IContainer


        Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
        Friend WithEvents sbMain As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        ''' <summary>
        ''' The four toolbar dock areas cover the left, right, top and bottom edges of the form.
        ''' </summary>
        Friend WithEvents _Form_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Friend WithEvents _Form_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Friend WithEvents _Form_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Friend WithEvents _Form_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Friend WithEvents WorkspacePanel As System.Windows.Forms.Panel
        ''' <summary>
        ''' Public rather than Friend, so code outside the assembly can reach these docking
        ''' controls.
        ''' </summary>
        Public WithEvents _FormUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Public WithEvents _FormUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Public WithEvents _FormUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Public WithEvents _FormUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Public WithEvents _FormAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
        Public WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
        Public WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
        Friend WithEvents imgToolbarLarge As System.Windows.Forms.ImageList


        Private _Database As SyreRa.EQuIS.Database
        Private _Find As SyreRa.Common.Forms.FindReplace

        Private _Login As SyreRa.EQuIS.Login
        Private _LoginForm As SyreRa.EQuIS.Forms.Login

        ''' <summary>
        ''' Workspace data held as a DataSet.
        ''' </summary>
        Private _Workspace As DataSet

        Private _Filter As Boolean

        Private _activeForm As System.Windows.Forms.Form

#End Region

        ''' <summary>
        ''' Managed cleanup runs only when disposing is True; MyBase.Dispose is called in both cases
        ''' so the base form always finishes its own teardown.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If components IsNot Nothing Then components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
