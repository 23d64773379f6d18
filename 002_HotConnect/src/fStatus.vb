''' <summary>
''' The small window that shows what is searched while a search runs.
''' </summary>
Public Class fStatus
    Inherits Form

    Friend Label1 As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(420, 60)
        TopMost = True
        Controls.Add(Label1)
    End Sub
End Class
