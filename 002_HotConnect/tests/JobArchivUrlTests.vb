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
        SetJob("ArchivType=6", "JAUrl=" & Base, "JAUser=alice", "JASignature=secret", "JAResultID=7", "WebFields=Invoice", "UseClipboard=1")
        Clipboard.SetText(" 4711 ")
        Assert.Equal(Signed, Opened(AddressOf MyProject.Forms.fMain.RunJob))
    End Sub

    ' Under Mono the fields box gives its lines separated by LF alone.
    <Fact>
    Public Sub FieldsBoxLinesAreOneFieldEachForTestButtonAndHotKey()
        Const Both As String = "Invoice[type]=1&Invoice[value]=4711&Customer[type]=1&Customer[value]=4711"
        SetJob("Jobs=First", "ArchivType=6", "JAUrl=" & Base, "UseClipboard=1")
        Using f As New fConfig()
            f.Show()
            f.lbWF.Text = "Invoice" & vbLf & "Customer"
            f.TabControl.SelectedTab = f.tpJobArchiv
            ' The test button asks for a value per field.
            WhenShown(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(w) w.GetType() Is GetType(Form)),
                      Sub(w)
                          w.Controls.OfType(Of TextBox).Single().Text = "4711"
                          w.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                      End Sub, 2)
            f.Button7.PerformClick()
            Assert.Equal(Both, Filters(f.jaTest.Text))
            f.bApply.PerformClick()
        End Using
        MySettings.Default.Reload()
        Clipboard.SetText("4711")
        Assert.Equal(Both, Filters(Opened(AddressOf MyProject.Forms.fMain.RunJob)))
    End Sub

    <Fact>
    Public Sub WildCardsAndPercentSelectTheLikeType()
        Assert.Equal("Invoice[type]=3&Invoice[value]=%4711%&Customer[type]=3&Customer[value]=%4711%",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice" & vbNewLine & "Customer", True, "4711")))
        Assert.Equal("Invoice[type]=3&Invoice[value]=47%",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice", False, "47%")))
    End Sub
End Class
