Imports Kjs.AppLife.Update
Imports SecuLib
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class fConfig
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this, and then other managed objects must
        ' not be touched; components stays Nothing when the designer added no container
        ' components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and stays last, so the form's own controls and window
        ' handle are released after the component container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label25 As Label
    Friend WithEvents jaUser As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents jaResultID As NumericUpDown
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents jaClipBoard As TextBox

    ''' <summary>
    ''' This is read once, when the form instance is created, from the UI culture of the creating
    ''' thread, giving a two-letter code such as "de" or "en"; a later culture change on that thread
    ''' does not update it.
    ''' </summary>
    Dim Lang As String = Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
    Dim bClicked As Boolean
    Dim bDW5 As Boolean
    ''' <summary>
    ''' Until assigned, this holds Color.Empty, the default value of the structure, not a visible
    ''' colour.
    ''' </summary>
    Dim cColor As System.Drawing.Color

    Dim PassedConfig As Integer
    Dim fLoading As Boolean = False

    ''' <summary>
    ''' This starts as an empty string rather than Nothing, so string methods called on it do not
    ''' throw before it is assigned.
    ''' </summary>
    Dim fcID As String = ""
    ''' <summary>
    ''' The bound is the highest index, not a count, so this holds 136 entries, indices 0 through
    ''' 135, and each starts as Nothing until filled.
    ''' </summary>
    Dim sKeyName(135) As String

    ''' <summary>
    ''' The control fields are declared without New, so they are Nothing until InitializeComponent
    ''' runs; any setup that touches controls has to follow that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
