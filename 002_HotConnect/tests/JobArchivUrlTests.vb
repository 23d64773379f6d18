Imports System.Text

Public Class JobArchivUrlTests
    Private Const Base As String = "https://ja.example.local/archive/jobarchiv"

    ' The filter part of the address, decoded from its two layers of Base64.
    Private Shared Function Filters(url As String) As String
        Dim q = Net.WebUtility.UrlDecode(Split(Split(url, "&q=")(1), "&signature=")(0))
        Dim filter = Split(Encoding.UTF8.GetString(Convert.FromBase64String(q)), "&filters=")(1)
        Return Encoding.UTF8.GetString(Convert.FromBase64String(filter))
    End Function

    Private Const Signed As String = Base & "/modules/jobarchive/index.php?action=showresultlist&id=7&q=" &
        "dmlld2VyPWRlZmF1bHQmdmlld01vZGU9YXV0byZ1c2VybmFtZT1hbGljZSZmaWx0ZXJzPVNXNTJiMmxqWlZ0MGVYQmxYVDB4SmtsdWRtOXBZMlZiZG1Gc2RXVmRQVFEzTVRFPQ%3D%3D" &
        "&signature=af4ef0d29edb066a3fd4880e6d0709f6b7a6aef7bd8c632e60cc42a20477184a"

    <Fact>
    Public Sub HotKeyOpensTheSignedAddress()
        Dim sOpened As String = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", sOpened)
        SetJob("ArchivType=6", "JAUrl=" & Base, "JAUser=alice", "JASignature=secret", "JAResultID=7", "WebFields=Invoice", "UseClipboard=1")
        Clipboard.SetText(" 4711 ")
        MyProject.Forms.fMain.RunJob()
        For i = 1 To 50
            If IO.File.ReadAllText(sOpened) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Signed, IO.File.ReadAllText(sOpened).TrimEnd())
    End Sub

    <Fact>
    Public Sub WildCardsAndPercentSelectTheLikeType()
        Assert.Equal("Invoice[type]=3&Invoice[value]=%4711%&Customer[type]=3&Customer[value]=%4711%",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice" & vbNewLine & "Customer", True, "4711")))
        Assert.Equal("Invoice[type]=3&Invoice[value]=47%",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice", False, "47%")))
    End Sub
End Class
