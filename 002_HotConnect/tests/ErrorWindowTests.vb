Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Public Class ErrorWindowTests
    <Fact>
    Public Sub UnhandledExceptionShowsErrorWindowAndContinueGoesOn()
        Dim shown As String = Nothing
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    If Not HotConnect.My.MyProject.Forms.fError.Visible Then Return
                                    closer.Stop()
                                    shown = HotConnect.My.MyProject.Forms.fError.tError.Text
                                    HotConnect.My.MyProject.Forms.fError.bContinue.PerformClick()
                                End Sub
        closer.Start()
        Dim ex As Exception
        Try
            Throw New InvalidOperationException("Test failure")
        Catch caught As Exception
            ex = caught
        End Try
        Dim e As New UnhandledExceptionEventArgs(True, ex)
        ' The application base raises its UnhandledException event here.
        GetType(WindowsFormsApplicationBase).GetMethod("OnUnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(HotConnect.My.MyProject.Application, {e})
        Assert.StartsWith("Test failure" & vbCrLf & vbCrLf & "  at ", shown)
        Assert.Contains(NameOf(UnhandledExceptionShowsErrorWindowAndContinueGoesOn), shown)
        Assert.False(HotConnect.My.MyProject.Forms.fError.Visible)
        Assert.False(e.ExitApplication)
    End Sub
End Class
