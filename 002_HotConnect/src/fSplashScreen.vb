''' <summary>
''' The splash window: shows the splash image, then the hidden main window, and hides itself.
''' </summary>
Public Class fSplashScreen
    Inherits Form

    Private WithEvents tSplash As New Timer With {.Interval = 2000}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        BackgroundImage = My.Resources.splash
        ClientSize = BackgroundImage.Size
        tSplash.Start()
    End Sub

    Private Sub tSplash_Tick(sender As Object, e As EventArgs) Handles tSplash.Tick
        tSplash.Stop()
        fMain.Show()
        Hide()
    End Sub
End Class
