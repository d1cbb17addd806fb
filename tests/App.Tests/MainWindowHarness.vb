Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinToolbars
Imports MainWindow = SyreRa.BelvaTro.Forms.Application

' Windows of the tests share the one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the main window behind the licence check, as LoginForm_Open leaves it: the signed-in test
''' login, its database with a facility selected, and the licence the stand-in refuses. Tools are
''' clicked through the window's own ToolClick handler; modal windows a tool opens are answered by
''' a responder while the tool runs.
''' </summary>
Public NotInheritable Class MainWindowHarness

    Public Const FacilityId As Integer = 71
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Public Shared Function Open() As MainWindow
        Dim login As SyreRa.EQuIS.Login = TestDatabase.Login()
        Dim db As SyreRa.EQuIS.Database = login.Databases(TestDatabase.Name)
        If CInt(db.Connection.ExecuteScalar("SELECT count(*) FROM dt_facility WHERE facility_id = " & FacilityId)) = 0 Then
            TestDatabase.Insert("dt_facility", "facility_id", FacilityId, "facility_code", "LAKE", "facility_name", "Test Lake", "coord_type_code", "LAT LONG")
        End If
        db.Connection.SelectFacility(FacilityId)
        Dim window As New MainWindow(login)
        SetField(window, "_Database", db)
        SetField(window, "_License", New SyreRa.BelvaTro.Forms.LimnoLicense(db.Connection))
        window.Show()
        System.Windows.Forms.Application.DoEvents()
        Return window
    End Function

    ''' <summary>A text of the window's resources.</summary>
    Public Shared Function Resource(name As String) As String
        Return New Resources.ResourceManager("SyreRa.Resources", GetType(MainWindow).Assembly).GetString(name)
    End Function

    Public Shared Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, Flags).SetValue(target, value)
    End Sub

    ''' <summary>A field, or a control the designer declares WithEvents (a property).</summary>
    Public Shared Function GetField(target As Object, name As String) As Object
        Dim p As PropertyInfo = target.GetType().GetProperty(name, Flags)
        Return If(p IsNot Nothing, p.GetValue(target), target.GetType().GetField(name, Flags).GetValue(target))
    End Function

    Public Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>Clicks a tool of the window as its toolbar does.</summary>
    Public Shared Sub Click(window As MainWindow, key As String, Optional item As ListToolItem = Nothing)
        Invoke(window, "toolbarManager_ToolClick", window.toolbarManager, New ToolClickEventArgs(window.toolbarManager.Tools(key), item))
    End Sub

    ''' <summary>Runs the action; each modal window it opens is handed to the responder, then closed
    ''' if still open. Returns the title of each modal window (the text of a message box) in the
    ''' order they opened.</summary>
    Public Shared Function Answering(responder As Action(Of Form), action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso f.Visible AndAlso answered.Add(f) Then
                        Dim message As FieldInfo = f.GetType().GetField("msgbox_text", Flags)
                        seen.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                        ' Answered after the tick, so the timer goes on ticking in the modal loops the
                        ' answer opens.
                        f.BeginInvoke(Sub()
                                          If responder IsNot Nothing Then responder(f)
                                          If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                      End Sub)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Clicks the tool and opens the named item from the open dialog it shows.</summary>
    Public Shared Function OpenItem(window As MainWindow, tool As String, name As String) As List(Of String)
        Return Answering(Sub(f)
                             Dim dialog As SyreRa.Reports.OpenDialog = TryCast(f, SyreRa.Reports.OpenDialog)
                             If dialog IsNot Nothing Then dialog.Open(dialog.DatabaseObjects.Find(Function(i) i.Name = name))
                         End Sub, Sub() Click(window, tool))
    End Function

    ''' <summary>A responder that types the path into a file dialog and accepts it.</summary>
    Public Shared Function FileName(path As String) As Action(Of Form)
        Return Sub(f)
                   Dim box As ComboBox = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then Return
                   box.Text = path
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>Presses the button with the text on a window's toolbar or among its controls.</summary>
    Public Shared Function Press(control As Control, text As String) As Boolean
        For Each c As Control In control.Controls
            Dim strip As ToolStrip = TryCast(c, ToolStrip)
            Dim item As ToolStripItem = If(strip Is Nothing, Nothing, strip.Items.Cast(Of ToolStripItem).FirstOrDefault(Function(i) i.Text = text))
            If item IsNot Nothing Then item.PerformClick() : Return True
            If TypeOf c Is Button AndAlso c.Text = text Then CType(c, Button).PerformClick() : Return True
            If Press(c, text) Then Return True
        Next
        Return False
    End Function

End Class
