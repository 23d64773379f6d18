''' <summary>
''' The hidden main window: the tray icon and its menu.
''' </summary>
Public Class fMain
    Inherits Form

    Friend WithEvents NotifyIcon1 As New NotifyIcon()
    Friend WithEvents mConfiguration As New ToolStripMenuItem("Configuration")
    Friend WithEvents mExit As New ToolStripMenuItem("Exit")

    Public Sub New()
        ShowInTaskbar = False
        NotifyIcon1.Icon = My.Resources.search4doc
        NotifyIcon1.Text = "HotConnect"
        NotifyIcon1.ContextMenuStrip = New ContextMenuStrip()
        NotifyIcon1.ContextMenuStrip.Items.AddRange({mConfiguration, mExit})
        NotifyIcon1.Visible = True
    End Sub

    ' The window is never shown: Show only creates its handle.
    Protected Overrides Sub SetVisibleCore(value As Boolean)
        If Not IsHandleCreated Then CreateHandle()
        MyBase.SetVisibleCore(False)
    End Sub

    Private Sub mConfiguration_Click(sender As Object, e As EventArgs) Handles mConfiguration.Click
        Using f As New fConfig()
            f.ShowDialog()
        End Using
    End Sub

    Private Sub mExit_Click(sender As Object, e As EventArgs) Handles mExit.Click
        NotifyIcon1.Visible = False
        End
    End Sub
End Class
