Namespace My
    ' Under Mono an exception left over from an event handler closes the window; on Windows the
    ' program reports it and goes on, and so it does here.
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MessageBox.Show(e.Exception.Message, "Caja Entradas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.ExitApplication = False
        End Sub
    End Class
End Namespace
