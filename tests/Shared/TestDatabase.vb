Imports System.Collections.Generic
Imports System.Data
Imports System.Diagnostics
Imports System.IO
Imports SyreRa.Common
Imports SyreRa.Common.Data

''' <summary>
''' A throwaway lake database for a test run: db/setup.sh makes it on 127.0.0.1 on first use, and it
''' is dropped when the run ends. Tests sign in to it through SyreRa.EQuIS.Login and insert the rows
''' they need with parameterised SQL.
''' </summary>
Public NotInheritable Class TestDatabase

    Public Shared ReadOnly Name As String = "limno_test_" & Process.GetCurrentProcess().Id
    Private Shared _login As SyreRa.EQuIS.Login

    ''' <summary>The signed-in login; its Databases(Name) is the test database.</summary>
    Public Shared Function Login() As SyreRa.EQuIS.Login
        If _login Is Nothing Then
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(folder, "db", "setup.sh"))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Dim setup As Process = Process.Start(New ProcessStartInfo("sh", String.Format("""{0}"" {1}", Path.Combine(folder, "db", "setup.sh"), Name)) With {.UseShellExecute = False})
            setup.WaitForExit()
            If setup.ExitCode <> 0 Then Throw New InvalidOperationException("db/setup.sh failed for " & Name)
            Drop(False)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Drop(True)
            Dim signIn As New SyreRa.EQuIS.Login()
            If Not signIn.Connect(New Connection(Settings.DatabaseServer, Settings.DatabasePort, Settings.DatabaseUser, Settings.DatabasePassword, Name), Name) Then
                Throw New InvalidOperationException("Can't sign in to " & Name)
            End If
            _login = signIn
        End If
        Return _login
    End Function

    ''' <summary>The connection to the test database (select a facility on it as the test needs).</summary>
    Public Shared Function Connection() As Connection
        Return Login().Databases(Name).Connection
    End Function

    ''' <summary>Inserts a row: Insert("dt_location", "facility_id", 1, "sys_loc_code", "ST1").</summary>
    Public Shared Sub Insert(table As String, ParamArray columnsAndValues() As Object)
        Dim columns As New List(Of String), values As New List(Of String)
        Dim cn As Connection = Connection()
        Dim cmd As IDbCommand = cn.CreateCommand("")
        For i As Integer = 0 To columnsAndValues.Length - 1 Step 2
            columns.Add(CStr(columnsAndValues(i)))
            values.Add("@p" & i)
            cmd.Parameters.Add(cn.CreateDataParameter("@p" & i, columnsAndValues(i + 1)))
        Next
        cmd.CommandText = String.Format("INSERT INTO {0} ({1}) VALUES ({2})", table, String.Join(", ", columns), String.Join(", ", values))
        cn.PrepareTextCommand(cmd)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>Drops the test databases of runs that ended without dropping theirs, and this run's
    ''' own one when own is True.</summary>
    Private Shared Sub Drop(own As Boolean)
        Dim admin As New Connection(Settings.DatabaseServer, Settings.DatabasePort, Settings.DatabaseUser, Settings.DatabasePassword, "postgres")
        Dim ds As New DataSet()
        admin.Fill(ds, "db", "SELECT datname FROM pg_database WHERE datname LIKE 'limno\_test\_%'")
        For Each row As DataRow In ds.Tables("db").Rows
            Dim database As String = CStr(row(0))
            Dim running As Boolean = True
            Try
                running = Process.GetProcessById(CInt(database.Substring(11))) IsNot Nothing
            Catch
                running = False
            End Try
            If If(database = Name, own, Not running) Then admin.ExecuteScalar(String.Format("DROP DATABASE IF EXISTS ""{0}"" WITH (FORCE)", database))
        Next
        admin.Close()
    End Sub

End Class
