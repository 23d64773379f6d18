Imports System.IO

Public Class SearchTests
    Private ReadOnly Adf As String = WriteAdf()
    Private ReadOnly Log As String = Path.GetTempFileName()

    Public Sub New()
        Environment.SetEnvironmentVariable("DWTK_LOG", Log)
    End Sub

    ' Runs the job on its hot key, with the value on the clipboard; returns what the archive client showed.
    Private Function Run(value As String, ParamArray settings() As String) As String()
        SetJob({"ArchivType=1", "DW4Archiv=" & Adf, "Fields=Customer,13", "UseClipboard=1"}.Concat(settings).ToArray())
        Clipboard.SetText(value)
        HotConnect.My.MyProject.Forms.fMain.RunJob()
        Return File.ReadAllLines(Log)
    End Function

    <Fact>
    Public Sub OneHitOpensTheViewer()
        Assert.Equal({"dwtk: viewer: Invoices document 2: 12=4712,13=Smith,20=P-100,30=2024"}, Run(" Smith "))
    End Sub

    <Fact>
    Public Sub SeveralHitsOpenTheResultList()
        Assert.Equal({"dwtk: result list: Invoices document 1: 12=4711,13=Jones,20=P-100,30=2023",
                      "dwtk: result list: Invoices document 3: 12=4713,13=Jones,20=P-200,30=2024"}, Run("Jones"))
    End Sub

    <Fact>
    Public Sub ProcessSearchKeepsTheIndexFilter()
        ' Jones in 2024 is document 3 of process P-200; of that process, 2024 leaves documents 3 and 4.
        Assert.Equal({"dwtk: result list: Invoices document 3: 12=4713,13=Jones,20=P-200,30=2024",
                      "dwtk: result list: Invoices document 4: 12=4714,13=Miller,20=P-200,30=2024"},
                     Run("Jones", "UseProcess=1", "ProcessField=Process,20", "UseIndexFilter=1", "IndexFilter=Year,30 -> 2024", "UseIndexFilterProcess=1"))
    End Sub

    <Fact>
    Public Sub NoHitGivesTheMessage()
        Dim title As String = Nothing
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            closer.Stop()
                                            title = f.Text
                                            f.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Assert.Empty(Run("Nobody"))
        Assert.Equal("HotConnect", title)
    End Sub

    <Fact>
    Public Sub ReadIniReadsTheAdfFile()
        Assert.Equal("Invoices", ReadIni(Adf, "dn31", "DisplayName"))
        Assert.Equal("", ReadIni(Adf, "DN31", "guid"))
    End Sub
End Class
