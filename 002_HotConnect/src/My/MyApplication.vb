' Catches exceptions nothing else handled, shows their message and stack trace in the error form,
' and keeps the application running.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            My.Forms.fError.tError.Text = e.Exception.Message & vbCrLf & vbCrLf & e.Exception.StackTrace
            ' Modal, so this waits until the form closes.
            My.Forms.fError.ShowDialog()
            ' "Continue" goes on; only "End" ends the program.
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
