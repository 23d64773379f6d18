Imports System.IO
Imports System.Reflection

''' <summary>
''' The archive is the test ADF; the toolkit writes each document it shows to the file named in
''' DWTK_LOG, one line each, and Run returns those lines.
''' </summary>
Public Class SearchTests
    Private ReadOnly Adf As String = WriteAdf()
    Private ReadOnly Log As String = Path.GetTempFileName()

    Public Sub New()
        ' Set in the constructor because xUnit creates a new instance for every test, each with
        ' its own log file.
        Environment.SetEnvironmentVariable("DWTK_LOG", Log)
    End Sub

    ' Runs the job as its hot key does; returns what the archive client showed.
    Private Function Run(value As String, ParamArray settings() As String) As String()
        ' The base job is type 1 on the test cabinet, searching Customer (13) with the clipboard
        ' value; the given settings come later and replace any of these.
        SetJob({"ArchivType=1", "DW4Archiv=" & Adf, "Fields=Customer,13", "UseClipboard=1"}.Concat(settings).ToArray())
        Clipboard.SetText(value)
        MyProject.Forms.fMain.RunJob()
        ' The log holds only this run's documents as long as the test deletes it between runs.
        Return File.ReadAllLines(Log)
    End Function

    <Fact>
    Public Sub OneHitOpensTheViewerSeveralTheResultList()
        ' " Smith " is trimmed and matches one document, which opens in the viewer; "Jones"
        ' matches documents 1 and 3, which go to the result list.
        Assert.Equal({"dwtk: viewer: Invoices document 2: 12=4712,13=Smith,20=P-100,30=2024"}, Run(" Smith "))
        File.Delete(Log)
        Assert.Equal({"dwtk: result list: Invoices document 1: 12=4711,13=Jones,20=P-100,30=2023",
                      "dwtk: result list: Invoices document 3: 12=4713,13=Jones,20=P-200,30=2024"}, Run("Jones"))
        File.Delete(Log)
        ' ForceResult sends even a single hit to the result list, and the status window must be
        ' hidden after the search.
        Assert.Equal({"dwtk: result list: Invoices document 2: 12=4712,13=Smith,20=P-100,30=2024"}, Run(" Smith ", "ForceResult=1"))
        Assert.False(MyProject.Forms.fStatus.Visible)
    End Sub

    ''' <summary>
    ''' The hit's process P-200 becomes a second search, which the Year 2024 filter narrows again
    ''' because UseIndexFilterProcess is on.
    ''' </summary>
    <Fact>
    Public Sub ProcessSearchKeepsTheIndexFilter()
        ' Jones in 2024 is document 3 of process P-200; of that process, 2024 leaves documents 3 and 4.
        Assert.Equal({"dwtk: result list: Invoices document 3: 12=4713,13=Jones,20=P-200,30=2024",
                      "dwtk: result list: Invoices document 4: 12=4714,13=Miller,20=P-200,30=2024"},
                     Run("Jones", "UseProcess=1", "ProcessField=Process,20", "UseIndexFilter=1", "IndexFilter=Year,30 -> 2024", "UseIndexFilterProcess=1"))
    End Sub

    <Fact>
    Public Sub NoHitGivesTheMessage()
        Dim message As String = Nothing
        ' The message box is found by its Mono class name and closed from the timer, so the search
        ' can finish.
        WhenShown(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm"),
                  Sub(f)
                      ' Mono's message box keeps its text in this field.
                      message = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                      f.Close()
                  End Sub)
        ' With no hit nothing is shown, so the log stays empty; the message quotes both the value
        ' and the cabinet name.
        Assert.Empty(Run("Nobody"))
        Assert.Contains("""Nobody""", message)
        Assert.Contains("""Invoices""", message)
    End Sub

    <Fact>
    Public Sub WebClientGoogleAndClipboardTargetsGetTheValue()
        ' Type 3 appends the escaped value to the configured address: "&" becomes %26 and a space
        ' %20.
        Assert.Equal("http://archive.local/dw/WebClient/Integration?org=Org1&p=RL&q=Smith%20%26%20Co",
                     Opened(Sub() Run("Smith & Co", "ArchivType=3", "WebClientUrl=http://archive.local/dw/WebClient/Integration?org=Org1&p=RL&q=")))
        Assert.Equal("https://www.google.com/search?q=Smith%20%26%20Co", Opened(Sub() Run("Smith & Co", "ArchivType=4")))
        ' Type 5 with mode 4: the trimmed 4711 gets one underscore on the left and two on the
        ' right.
        Run(" 4711 ", "ArchivType=5", "WildCards=1", "SearchMode=4", "ContextLeft=1", "ContextRight=2")
        Assert.Equal("_4711__", Clipboard.GetText())
    End Sub
End Class
