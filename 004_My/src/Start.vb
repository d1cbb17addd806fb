Public Class Start

    Private WithEvents _App As SyreRa.BelvaTro.Forms.Application

    ''' <summary>
    ''' Captures an exception that was not expected by the developers.
    ''' Using Common.Message.Show so it can inform the user.
    ''' </summary>
    Sub ExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Try
            SyreRa.Common.Message.Show(e.Exception)
        Catch ex As Exception
            ' If showing the error fails too, the application exits instead of throwing from the
            ' handler.
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Registers the thread exception handler, sets the culture and starts the application.
    ''' </summary>
    Public Sub Run()
        Try

            ' Registered before DoRun so that unhandled exceptions on the UI thread during login
            ' and start reach ExceptionHandler.
            AddHandler Application.ThreadException, AddressOf ExceptionHandler
            SyreRa.Common.Resources.ImpersonateCulture()

            DoRun()

        Catch ex As Exception

            'Trap the exception.
            SyreRa.Common.Message.Show(ex)

        Finally
        End Try

    End Sub

    Private Sub DoRun()
        Try

            Dim Login As New SyreRa.EQuIS.Login
            _App = New SyreRa.BelvaTro.Forms.Application(Login)

            If Not Login.Success Then
                ' When ShowLogin returns False, End stops the process at once, so Start is never
                ' reached.
                If _App.ShowLogin() = False Then End
            End If

            _App.Start()
            ' The window is released here, on the UI thread, so it is not left to the finalizer.
            _App.Dispose()

        Catch ex As Exception
            SyreRa.Common.Message.Show(ex)
        Finally
        End Try
    End Sub

End Class
