Imports System.Text

Public Class JobArchivUrlTests
    Private Const Base As String = "https://ja.example.local/archive/jobarchiv"

    ' The filter part of the address, decoded from its two layers of Base64 as the server reads each query.
    Private Shared Function Filters(url As String) As String
        ' q lies between "&q=" and "&signature="; it is URL-decoded, then Base64-decoded into a
        ' query string whose filters value is URL- and Base64-decoded again.
        Dim q = Net.WebUtility.UrlDecode(Split(Split(url, "&q=")(1), "&signature=")(0))
        Dim filter = Net.WebUtility.UrlDecode(Split(Encoding.UTF8.GetString(Convert.FromBase64String(q)), "&filters=")(1))
        Return Encoding.UTF8.GetString(Convert.FromBase64String(filter))
    End Function

    ''' <summary>
    ''' The expected address for user alice, key secret, result id 7 and field Invoice with value
    ''' 4711; q and the signature are compared character for character.
    ''' </summary>
    Private Const Signed As String = Base & "/modules/jobarchive/index.php?action=showresultlist&id=7&q=" &
        "dmlld2VyPWRlZmF1bHQmdmlld01vZGU9YXV0byZ1c2VybmFtZT1hbGljZSZmaWx0ZXJzPVNXNTJiMmxqWlZ0MGVYQmxYVDB4SmtsdWRtOXBZMlZiZG1Gc2RXVmRQVFEzTVRFJTNE" &
        "&signature=a4c3d605bc56ce54011af63ee6ac775683154380ce5a0bfbb8e7a3def3bfe815"

    <Fact>
    Public Sub HotKeyOpensTheSignedAddress()
        ' With UseClipboard on, RunJob reads the clipboard without Ctrl+C, and the spaces around
        ' 4711 check that the value is trimmed before signing.
        SetJob("ArchivType=6", "JAUrl=" & Base, "JAUser=alice", "JASignature=secret", "JAResultID=7", "WebFields=Invoice", "UseClipboard=1")
        Clipboard.SetText(" 4711 ")
        Assert.Equal(Signed, Opened(AddressOf MyProject.Forms.fMain.RunJob))
    End Sub

    ' Under Mono the fields box gives its lines separated by LF alone.
    <Fact>
    Public Sub FieldsBoxLinesAreOneFieldEachForTestButtonAndHotKey()
        ' Two lines in the fields box give two fields, in line order, each with type 1 and value
        ' 4711.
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
            ' Button7 writes the test address into jaTest.
            f.Button7.PerformClick()
            Assert.Equal(Both, Filters(f.jaTest.Text))
            f.bApply.PerformClick()
        End Using
        ' After the saved settings are reread, the hot key path must give the same filters.
        MySettings.Default.Reload()
        Clipboard.SetText("4711")
        Assert.Equal(Both, Filters(Opened(AddressOf MyProject.Forms.fMain.RunJob)))
    End Sub

    ''' <summary>
    ''' A "+" in the filters' Base64 would turn into a space when the address is decoded unless it
    ''' is escaped, so the last case checks that escaping.
    ''' </summary>
    <Fact>
    Public Sub WildCardsAndPercentSelectTheLikeType()
        ' With wildcards on, the value is wrapped in % and its type becomes 3; inside the filter
        ' text each % is written as %25.
        Assert.Equal("Invoice[type]=3&Invoice[value]=%254711%25&Customer[type]=3&Customer[value]=%254711%25",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice" & vbNewLine & "Customer", True, "4711")))
        ' Without wildcards, a % typed in the value still gives type 3, while a plain value gives
        ' type 1.
        Assert.Equal("Invoice[type]=3&Invoice[value]=47%25",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Invoice", False, "47%")))
        ' In UTF-8 this field name gives a "+" in the filters' Base64.
        Assert.Equal("Πελάτης[type]=1&Πελάτης[value]=4711",
                     Filters(GetJobArchivUrl(Base, "alice", "secret", "7", "Πελάτης", False, "4711")))
    End Sub
End Class
