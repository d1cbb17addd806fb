' The application's main window is built from a login, shown only after a license check, and fills
' its toolbar and status bar from the login, license, database and saved user settings. Start runs
' CheckLicense, which sets _License, and only then calls ShowDialog. ShowDialog raises Load, and
' ShowStatus reads _License.State, so the license check must come first. The Load handler restores
' favorites, sets the status panels and tool states, and then pushes the background color into the
' MDI client area. BackColor is overridden so the visible MDI area follows the form's color.
Imports System.IO
Imports System.Resources
Imports SyreRa.Common.Forms
Imports SyreRa.Common.Reports
Imports SyreRa.EQuIS
Imports SyreRa.Registration
Imports SyreRa.Registration.Forms
Imports SyreRa.EQuIS.SqlManager
Imports SyreRa.Reports
Imports SyreRa.Common

Namespace BelvaTro.Forms


    Partial Public Class Application
        Inherits SyreRa.Common.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region " Fields "

        Private WithEvents _OpenDialog As OpenDialog
        Private WithEvents _WorkspaceGrids As UltraGrids
        ''' <summary>
        ''' The logger is created per instance and is used by the constructor to record failures of
        ''' designer initialization.
        ''' </summary>
        Private _Log As log4net.ILog = Common.log4net.GetLogger(Me)

        Private _VisibleForms As Integer = 0

#End Region

#Region " Methods "

        ''' <summary>
        ''' Each stage has its own Try so a failure in one does not stop the later ones. Designer
        ''' errors are logged, cosmetic errors are ignored, and login or user errors are shown to
        ''' the user. The login stored here is read later by ShowStatus during Load.
        ''' </summary>
        Public Sub New(ByVal login As Login)

            ' This call is required by the Windows Form Designer.
            Try
                Me.InitializeComponent()
            Catch ex As Exception
                _Log.Error(ex.Message, ex)

            End Try

            ' Add any initialization after the InitializeComponent() call.
            Try
                Me.BackgroundImage = My.BelvaTro.Resources.Resources.Limnology_image
                Me.RememberSize = True
                Me.tabbedMdiManager.Appearance.BackColor = Infragistics.Win.Office2007ColorTable.Colors.TabHeaderAreaBackColor
            Catch
            End Try

            Try

                Me._Login = login
                ' The current user acts as a key/value store for the saved favorites that
                ' LoadFavorites reads.
                Me._CurrentUser = SyreRa.Common.CurrentUser.GetCurrentUser
            Catch ex As Exception
                Common.Message.Show(ex)
            End Try

        End Sub
        ''' <summary>
        ''' Glass is turned off for the Office 2007 toolbar style and turned on for the default
        ''' style. Errors are ignored so a style problem cannot stop loading.
        ''' </summary>
        Private Sub SetToolbarStyle()
            Try
                If Me.IsOffice2007Style Then
                    Me.toolbarManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
                    Me.toolbarManager.IsGlassSupported = False
                Else
                    Me.toolbarManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Default
                    Me.toolbarManager.IsGlassSupported = True
                End If
            Catch
            End Try
        End Sub

#End Region




#Region " Properties "

        Public ReadOnly Property Login() As Login
            Get
                Return Me._Login
            End Get
        End Property

        Public ReadOnly Property Database() As Database
            Get
                Return Me._Database
            End Get
        End Property

        ''' <summary>
        ''' The MdiClient child paints the MDI background on its own, so setting only the form's
        ''' color would not change what the user sees. The setter copies the color to every
        ''' MdiClient among the form's controls and ignores errors per control.
        ''' </summary>
        Public Overrides Property BackColor() As System.Drawing.Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                MyBase.BackColor = value
                For Each c As System.Windows.Forms.Control In Me.Controls
                    Try
                        Dim mc As System.Windows.Forms.MdiClient = TryCast(c, System.Windows.Forms.MdiClient)
                        If Not mc Is Nothing Then
                            mc.BackColor = value
                        End If
                    Catch
                    End Try
                Next
            End Set
        End Property

#End Region


#Region " Event Handlers "

        ''' <summary>
        ''' Favorites load before status. A failure in either is only written to debug output, and
        ''' the color and toolbar steps below still run.
        ''' </summary>
        Private Sub Application_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                Me.LoadFavorites()
                Me.ShowStatus()

            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.ToString)
            End Try

            ' Assigning the current color to itself runs the overridden setter, which copies the
            ' color into the MdiClient.
            Me.BackColor = MyBase.BackColor
            Me.SetToolbarStyle()
        End Sub
        ''' <summary>
        ''' Favorites are stored as numbered settings Favorite_*_0 through Favorite_*_(total-1). For
        ''' example, a Favorite_Total of "3" reads indexes 0, 1 and 2, and a missing or empty total
        ''' leaves total at 0 so nothing loads. A tool whose key already exists is reused and only
        ''' its caption is refreshed; otherwise it is created and registered.
        ''' </summary>
        Private Sub LoadFavorites()
            Try
                Dim key As String
                Dim objectName As String = ""
                Dim totalFavorites As Object = _CurrentUser.GetValue("Favorite_Total")
                Dim total As Integer

                If Not String.IsNullOrEmpty(totalFavorites) Then total = Convert.ToInt32(totalFavorites)

                For i As Integer = 0 To total - 1

                    key = _CurrentUser.GetValue("Favorite_Key_" & i)
                    Dim popupmenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool
                    Dim buttonTool As Infragistics.Win.UltraWinToolbars.ButtonTool
                    ' Any tool type other than "PopupMenuTool", including a missing one, is built
                    ' as a button.
                    If _CurrentUser.GetValue("Favorite_ToolType_" & i) = "PopupMenuTool" Then
                        If Me.toolbarManager.Tools.Exists(key) Then
                            popupmenuTool = Me.toolbarManager.Tools(key)
                        Else
                            popupmenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool(key)
                            Me.toolbarManager.Tools.Add(popupmenuTool)
                        End If
                        popupmenuTool.SharedProps.Caption = _CurrentUser.GetValue("Favorite_Caption_" & i)
                    Else
                        If Me.toolbarManager.Tools.Exists(key) Then
                            buttonTool = Me.toolbarManager.Tools(key)
                        Else
                            buttonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool(key)
                            Me.toolbarManager.Tools.Add(buttonTool)
                        End If
                        buttonTool.SharedProps.Caption = _CurrentUser.GetValue("Favorite_Caption_" & i)
                        objectName = ""
                        ' The object name stays empty when no setting exists for it.
                        If Not _CurrentUser.GetValue("Favorite_ObjectName_" & i) = Nothing Then
                            objectName = _CurrentUser.GetValue("Favorite_ObjectName_" & i)
                        End If
                        If Not _CurrentUser.GetValue("Favorite_Assembly_" & i) = Nothing Then
                            If Not _CurrentUser.GetValue("Favorite_Assembly_" & i) = "" Then
                                ' With assembly "A" and object name "B", objectName becomes "A,B".
                                objectName = _CurrentUser.GetValue("Favorite_Assembly_" & i) & "," & objectName
                            End If
                        End If
                        ' If the saved id is not a number, the conversion throws, the error is
                        ' swallowed and the id stays 0. The default "0" covers a missing setting.
                        Dim id As Integer = 0
                        Try
                            id = Convert.ToInt32(_CurrentUser.GetValue("Favorite_Id_" & i, "0"))
                        Catch : End Try
                        ' A ReportInfo holding the id, key, type, object name and caption is
                        ' attached to the button's Tag, and the button image is picked by type
                        ' through OpenDialog.GetImageIndex.
                        Dim info As ReportInfo = New ReportInfo(id, key, _CurrentUser.GetValue("Favorite_Type_" & i), "", 0, objectName, buttonTool.SharedProps.Caption)
                        buttonTool.SharedProps.Tag = info
                        buttonTool.SharedProps.AppearancesSmall.Appearance.Image = Me.imageList16.Images(OpenDialog.GetImageIndex(_CurrentUser.GetValue("Favorite_Type_" & i)))
                    End If
                    ' Every favorite is then placed under the popup named by its Favorite_Parent_
                    ' setting, which must already be a tool. If it is not, the outer Catch ends
                    ' the loop and later favorites are skipped. The existence check stops the same
                    ' tool from being added twice.
                    popupmenuTool = Me.toolbarManager.Tools(_CurrentUser.GetValue("Favorite_Parent_" & i))
                    If Not popupmenuTool.Tools.Exists(_CurrentUser.GetValue("Favorite_Key_" & i)) Then
                        popupmenuTool.Tools.AddTool(_CurrentUser.GetValue("Favorite_Key_" & i))
                    End If
                Next

            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Returns False without a database. On the first call it builds the license from the
        ''' database connection and acquires it. Unregistered, evaluation or expired states show the
        ''' evaluation dialog, which can set cancel; full or pro states pass silently; any other
        ''' state throws. Later calls acquire again only when the license is unregistered or
        ''' expired. After that second acquire, evaluation passes silently and invalid shows the
        ''' dialog. A license already held as invalid throws at once. The result is the opposite of
        ''' cancel.
        ''' </summary>
        Private Function CheckLicense() As Boolean
            Dim cancel As Boolean = False
            If _License Is Nothing Then
                If Database Is Nothing Then Return False
                _License = New LimnoLicense(Database.Connection)
                _License.Acquire()
                Select Case _License.State
                    Case License.Status.Unregistered, License.Status.Evaluation, License.Status.Expired
                        Evaluation.ShowEvaluation(_License, Me, cancel)
                    Case License.Status.Full, License.Status.Pro
                    Case Else
                        Throw New LicenseException(_License)
                End Select
            ElseIf _License.State = License.Status.Unregistered Or _License.State = License.Status.Expired Then
                _License.Acquire()
                Select Case _License.State
                    Case License.Status.Unregistered, License.Status.Expired, License.Status.Invalid
                        Evaluation.ShowEvaluation(_License, Me, cancel)
                    Case License.Status.Full, License.Status.Evaluation, License.Status.Pro
                    Case Else
                        Throw New LicenseException(_License)
                End Select
            ElseIf _License.State = License.Status.Invalid Then
                Throw New LicenseException(_License)
            End If
            Return Not cancel
        End Function

        ''' <summary>
        ''' Sets status panel 1 to server\database\facility and enables or disables the database
        ''' tools. In Portal mode the server part is the login data source with trailing slashes
        ''' removed, so "srv/" becomes "srv".
        ''' </summary>
        Private Sub EnableProject()
            Try
                Dim enabled As Boolean = Not _Database Is Nothing
                Dim server As String = _Database.Connection.Server
                If _Database.Connection.SecurityMode = Common.Data.Connection.SecurityModes.Portal Then server = _Login.DataSource.TrimEnd("/\")
                If enabled Then
                    If Not _Database.Connection.SelectedFacility Is Nothing Then
                        ' The final TrimEnd drops the trailing separator when the facility text is
                        ' empty, so "srv\db\" becomes "srv\db".
                        sbMain.Panels(1).Text = String.Format("{0}\{1}\{2}", server, _Database.Name, EQuIS.Forms.Options.GetFacility(_Database.Connection)).TrimEnd("\")
                    Else
                        sbMain.Panels(1).Text = String.Format("{0}\{1}", server, _Database.Name)
                    End If
                    sbMain.Panels(1).ToolTipText = sbMain.Panels(1).Text
                Else
                    Dim resources As New ResourceManager(GetType(Application))
                    sbMain.Panels(1).Text = resources.GetString("UltraStatusPanel2.Text")
                End If
                ' A facility id below -1 disables the tools listed below. The Reports and
                ' Workspace.Forms tools are switched back on afterwards.
                If _Database.Connection.FacilityId < -1 Then enabled = False
                With Me.toolbarManager.Tools
                    .Item("Data Deliverable").SharedProps.Enabled = enabled
                    .Item("Interfaces").SharedProps.Enabled = enabled
                    .Item("View.Preferences").SharedProps.Enabled = enabled
                    .Item("EQuIS 3.x Database").SharedProps.Enabled = enabled
                    .Item("Export Reference Values").SharedProps.Enabled = enabled
                    .Item("Data Tables").SharedProps.Enabled = enabled
                    .Item("Views").SharedProps.Enabled = enabled
                    .Item("Reference Tables").SharedProps.Enabled = enabled
                    .Item("Reports").SharedProps.Enabled = enabled
                    .Item("Open.Dataset").SharedProps.Enabled = enabled
                    .Item("Workspace.Forms").SharedProps.Enabled = enabled
                    .Item("Edit.Groups").SharedProps.Enabled = enabled
                    .Item("Limno.Vertical Profile").SharedProps.Enabled = enabled
                    .Item("Geology.Lithology").SharedProps.Enabled = enabled
                    ' Every child tool of the Interfaces popup receives the same state as the
                    ' popup itself.
                    Dim popupInterfaceTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = .Item("Interfaces")
                    For Each tool As Infragistics.Win.UltraWinToolbars.ToolBase In popupInterfaceTool.Tools
                        tool.SharedProps.Enabled = enabled
                    Next
                    ' For example, with FacilityId -2 every tool above stays disabled except
                    ' Reports and Workspace.Forms, which become enabled.
                    If _Database.Connection.FacilityId < -1 Then enabled = True
                    .Item("Reports").SharedProps.Enabled = enabled
                    .Item("Workspace.Forms").SharedProps.Enabled = enabled
                End With
            Catch ex As Exception
                Common.Message.Show(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Two tools are always hidden. When the login connection's type name starts with "Oracle",
        ''' Configure is hidden and Report.HVOD is disabled. Configure Databases is enabled only
        ''' when the type name is exactly "SqlConnection". New Database and Open Database require a
        ''' full or pro license, which relies on CheckLicense having set _License. Errors go to
        ''' debug output only.
        ''' </summary>
        Private Sub ShowStatus()
            Try
                With Me.toolbarManager.Tools
                    .Item("Edit.ActionLevels").SharedProps.Visible = False
                    .Item("Excel.Isopleth").SharedProps.Visible = False
                    If _Login.Connection.GetType().Name.StartsWith("Oracle") Then
                        .Item("Configure").SharedProps.Visible = False
                        .Item("Report.HVOD").SharedProps.Enabled = False
                    Else
                        .Item("Report.HVOD").SharedProps.Enabled = True
                    End If
                    .Item("Configure Users").SharedProps.Enabled = _Login.IsSystemAdministrator
                    .Item("Configure Databases").SharedProps.Enabled = _Login.Connection.GetType().Name.Equals("SqlConnection")
                    .Item("New Database").SharedProps.Enabled = _Login.IsDatabaseCreator AndAlso (_License.State = License.Status.Full OrElse _License.State = License.Status.Pro)
                    .Item("Open Database").SharedProps.Enabled = _Login.HasConnection AndAlso (_License.State = License.Status.Full OrElse _License.State = License.Status.Pro)
                End With
                Me.EnableProject()
                With sbMain.Panels(0)
                    .Text = _Login.Name
                    .ToolTipText = sbMain.Panels(0).Text
                    ' The image is chosen by login type; other login types keep the existing
                    ' image.
                    Select Case _Login.Type
                        Case EQuIS.SqlManager.SqlLogin.LoginType.Admin
                            .Appearance.Image = Me.imgToolbar.Images(31)
                        Case EQuIS.SqlManager.SqlLogin.LoginType.LimitedData
                            .Appearance.Image = Me.imgToolbar.Images(32)
                        Case EQuIS.SqlManager.SqlLogin.LoginType.Browse
                            .Appearance.Image = Me.imgToolbar.Images(33)
                    End Select
                End With
                With sbMain.Panels(1)
                    ' A negative facility id selects one image and zero or above selects the
                    ' other, a different split from the below -1 test in EnableProject.
                    If _Database.Connection.FacilityId < 0 Then
                        .Appearance.Image = Me.imgToolbar.Images(54)
                    Else
                        .Appearance.Image = Me.imgToolbar.Images(53)
                    End If
                End With
                With sbMain.Panels(2)
                    .Enabled = True
                    ' The edition text starts with a space. In Portal mode both the text and the
                    ' image are replaced, and the SQL and Oracle checks are skipped.
                    .Text = " " & _Login.Edition
                    If _Login.Connection.SecurityMode = SyreRa.Common.Data.Connection.SecurityModes.Portal Then
                        .Appearance.Image = Me.imgToolbar.Images.Item(51)
                        .Text = "EQuIS Enterprise"
                    ElseIf _Login.Connection.GetType().Name.EndsWith("SqlConnection") Then
                        .Appearance.Image = Me.imgToolbar.Images.Item(50)
                    ElseIf _Login.Connection.GetType().Name.EndsWith("OracleConnection") Then
                        .Appearance.Image = Me.imgToolbar.Images.Item(49)
                    End If
                    .ToolTipText = sbMain.Panels(2).Text
                End With
                ' The login connection is closed once the status values have been read from it.
                _Login.Connection.Close()
            Catch ex As Exception
                Debug.WriteLine(ex.ToString)
            End Try

        End Sub

#End Region


        ''' <summary>
        ''' The form is shown modally only when the license check passes. Having no database or
        ''' cancelling the evaluation dialog means the window never opens, and a LicenseException is
        ''' shown to the user.
        ''' </summary>
        Public Sub Start()

            Try
                If Me.CheckLicense Then Me.ShowDialog()
            Catch ex As Exception
                Common.Message.Show(ex)
            End Try

        End Sub
        ''' <summary>
        ''' The child is only hidden, not closed, so it keeps its state and can be shown again.
        ''' </summary>
        Friend Sub HideMdiChild(ByVal Child As SyreRa.Common.Forms.Form)
            Child.Visible = False
        End Sub
        ''' <summary>
        ''' Looks for the help file in the Help folder under the application base directory and
        ''' returns an empty string when it is missing, so callers can test for that.
        ''' </summary>
        Public Function GetHelpNamespace() As String
            Dim HelpPathandFileName As String = AppDomain.CurrentDomain.BaseDirectory + "Help\EQuIS.chm"

            If File.Exists(HelpPathandFileName) Then
                Return HelpPathandFileName
            Else
                Return String.Empty
            End If

        End Function
    End Class

End Namespace
