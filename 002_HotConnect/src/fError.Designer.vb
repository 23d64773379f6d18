<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fError
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fError))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tError = New System.Windows.Forms.TextBox()
        Me.bContinue = New System.Windows.Forms.Button()
        Me.bEnd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(321, 52)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "An unexpected error has occurred. Please try again." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If the error still occours please contac" &
    "t Support." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please include " &
    "following error message in your message to support:"
        '
        'tError
        '
        Me.tError.BackColor = System.Drawing.Color.White
        Me.tError.Location = New System.Drawing.Point(15, 64)
        Me.tError.Multiline = True
        Me.tError.Name = "tError"
        Me.tError.ReadOnly = True
        Me.tError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tError.Size = New System.Drawing.Size(345, 89)
        Me.tError.TabIndex = 1
        '
        'bContinue
        '
        Me.bContinue.Location = New System.Drawing.Point(180, 159)
        Me.bContinue.Name = "bContinue"
        Me.bContinue.Size = New System.Drawing.Size(87, 27)
        Me.bContinue.TabIndex = 2
        Me.bContinue.Text = "&Continue"
        Me.bContinue.UseVisualStyleBackColor = True
        '
        'bEnd
        '
        Me.bEnd.Location = New System.Drawing.Point(273, 159)
        Me.bEnd.Name = "bEnd"
        Me.bEnd.Size = New System.Drawing.Size(87, 27)
        Me.bEnd.TabIndex = 3
        Me.bEnd.Text = "&End"
        Me.bEnd.UseVisualStyleBackColor = True
        '
        'fError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 196)
        Me.Controls.Add(Me.bEnd)
        Me.Controls.Add(Me.bContinue)
        Me.Controls.Add(Me.tError)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application Error"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents tError As Windows.Forms.TextBox
    Friend WithEvents bContinue As Windows.Forms.Button
    Friend WithEvents bEnd As Windows.Forms.Button
End Class
