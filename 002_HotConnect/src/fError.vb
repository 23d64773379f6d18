''' <summary>
''' Dialog whose buttons either close it and carry on, or end the whole application.
''' </summary>
Public Class fError

    Private Sub bContinue_Click(sender As Object, e As EventArgs) Handles bContinue.Click
        Me.Close()
    End Sub

    Private Sub bEnd_Click(sender As Object, e As EventArgs) Handles bEnd.Click
        ' End skips form cleanup, so the tray icon is hidden first to avoid lingering.
        fMain.NotifyIcon1.Visible = False
        End
    End Sub
End Class
