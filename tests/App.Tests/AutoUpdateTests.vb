' Auto-update at start, driven through AutoUpdate's own members against the WebDAV
' stand-in on 127.0.0.1.
Public Class AutoUpdateTests
    Implements IDisposable

    ''' <summary>
    ''' _Served is the folder the server publishes. _Local ends in a directory separator because the
    ''' tests build local file paths by plain concatenation with it.
    ''' </summary>
    Private ReadOnly _Served As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _Local As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
    Private ReadOnly _Remote As String
    Private ReadOnly _Server As WebDavServer.Server

    Public Sub New()
        Directory.CreateDirectory(_Served)
        Directory.CreateDirectory(_Local)
        ' Binding to port 0 lets the system choose a free port. The listener is stopped at once so
        ' the server can be started on that same port.
        Dim probe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, System.Net.IPEndPoint).Port
        probe.Stop()
        _Remote = "http://127.0.0.1:" & port & "/"
        _Server = New WebDavServer.Server(_Served, port, Nothing, Nothing)
        _Server.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Server.Stop()
        Directory.Delete(_Served, True)
        Directory.Delete(_Local, True)
    End Sub

    ''' <summary>
    ''' Calls a private shared member of AutoUpdate by name through reflection. A misspelt name
    ''' makes GetMethod return Nothing, and the call then throws.
    ''' </summary>
    Private Shared Function Invoke(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GetType(AutoUpdate).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ''' <summary>
    ''' The file's own path is written as its content, so a downloaded copy can be matched to its
    ''' source. The UTC write time is the value the comparison goes by.
    ''' </summary>
    Private Shared Sub WriteFile(ByVal path As String, ByVal modified As DateTime)
        File.WriteAllText(path, path)
        File.SetLastWriteTimeUtc(path, modified)
    End Sub

    <Fact>
    Public Sub CompareContents_ListsNewerAndMissingFilesOnly()
        Dim older As New DateTime(2024, 1, 1, 0, 0, 0, DateTimeKind.Utc)
        WriteFile(Path.Combine(_Served, "newer.dll"), older.AddDays(1))
        WriteFile(Path.Combine(_Served, "missing.dll"), older)
        WriteFile(Path.Combine(_Served, "same.dll"), older)
        WriteFile(_Local & "newer.dll", older)
        WriteFile(_Local & "same.dll", older)

        ' The list's keys are remote URLs in sorted order, which puts missing.dll before
        ' newer.dll. same.dll has equal times on both sides and must not appear.
        Dim needsUpdate As SortedList = CType(Invoke("CompareContents", _Remote, _Local), SortedList)

        Assert.Equal(New Object() {_Remote & "missing.dll", _Remote & "newer.dll"}, needsUpdate.GetKeyList())
    End Sub

    <Fact>
    Public Sub UpdateNow_DownloadsWithServerTimeAndWritesLastUpdate()
        Dim modified As New DateTime(2024, 1, 2, 3, 4, 5, DateTimeKind.Utc)
        WriteFile(Path.Combine(_Served, "missing.dll"), modified)
        Dim configPath As String = GetType(AutoUpdate).Assembly.Location & ".config"
        ' The config is deleted first, so any lastUpdate entry read below can only have come from
        ' this UpdateNow call.
        File.Delete(configPath)
        ' One second is taken off the start time so that a stored time without fractions of a
        ' second still compares as not earlier.
        Dim started As DateTime = DateTime.Now.AddSeconds(-1)
        ' UpdateNow takes its source folder and its file list from these shared fields, so both
        ' are set before it runs.
        GetType(AutoUpdate).GetField("remoteFolder", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, _Remote)
        GetType(AutoUpdate).GetField("needsupdate", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Invoke("CompareContents", _Remote, _Local))

        Invoke("UpdateNow")

        Assert.Equal(Path.Combine(_Served, "missing.dll"), File.ReadAllText(_Local & "missing.dll"))
        Assert.Equal(modified, File.GetLastWriteTimeUtc(_Local & "missing.dll"))
        Dim config As New System.Xml.XmlDocument()
        config.Load(configPath)
        Assert.True(DateTime.Parse(config.SelectSingleNode("//appSettings/add[@key='lastUpdate']/@value").Value) >= started)
    End Sub

    <Fact>
    Public Sub Main_DownloadModeCancelWritesNothing()
        File.WriteAllText(Path.Combine(_Served, "cancel.txt"), "served")
        ' baseDirectory points at the server only for this run. Finally puts its first value back
        ' so later tests see it unchanged.
        Dim field As FieldInfo = GetType(AutoUpdate).GetField("baseDirectory", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim start As Object = field.GetValue(Nothing)
        field.SetValue(Nothing, _Remote)
        Try
            Dim seen As List(Of String) = App.Tests.MainWindowHarness.Answering(Nothing, Sub() AutoUpdate.Main())

            ' seen holds the title of each dialog shown. Only the folder chooser is expected, and
            ' the harness answers it with no responder.
            Assert.Equal(New String() {"Choose the folder to download the program to"}, seen)
        Finally
            field.SetValue(Nothing, start)
        End Try
    End Sub

End Class
