Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Public Class ErrorWindowTests
    <Fact>
    Public Sub UnhandledExceptionShowsErrorWindowAndContinueGoesOn()
        Dim shown As String = Nothing
        ' Set up before the exception is raised, so the timer can read the window's text and press
        ' Continue once it is visible.
        WhenShown(Function() MyProject.Forms.fError, Sub(f)
                                                         shown = CType(f, fError).tError.Text
                                                         CType(f, fError).bContinue.PerformClick()
                                                     End Sub)
        ' Record.Exception throws and catches, so the exception has a stack trace, which the "  at
        ' " in the expected text needs.
        Dim e As New UnhandledExceptionEventArgs(True, Record.Exception(Sub() Throw New InvalidOperationException("Test failure")))
        ' The application base raises its UnhandledException event here.
        GetType(WindowsFormsApplicationBase).GetMethod("OnUnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(MyProject.Application, {e})
        ' The text is the message, a blank line, then the stack trace; after Continue the window
        ' is hidden and ExitApplication stays False, so the program goes on.
        Assert.StartsWith("Test failure" & vbCrLf & vbCrLf & "  at ", shown)
        Assert.False(MyProject.Forms.fError.Visible)
        Assert.False(e.ExitApplication)
    End Sub
End Class
