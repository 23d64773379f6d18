Imports System.Collections.Specialized

Module TestJob
    ' Makes job 0 the only job, with the given settings ("Name=value"); every other one is "".
    Sub SetJob(ParamArray settings() As String)
        For Each p In GetType(MySettings).GetProperties()
            If p.PropertyType Is GetType(StringCollection) Then p.SetValue(MySettings.Default, New StringCollection From {""})
        Next
        For Each s In settings
            Dim kv = Split(s, "=", 2)
            GetType(MySettings).GetProperty(kv(0)).SetValue(MySettings.Default, New StringCollection From {kv(1)})
        Next
        iSelected = 0
    End Sub

    ' Each time a window that find returns is shown, for up to times windows, hands it to close, which reads and closes it.
    Sub WhenShown(find As Func(Of Form), close As Action(Of Form), Optional times As Integer = 1)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim f = find()
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   times -= 1
                                   If times = 0 Then timer.Stop()
                                   close(f)
                               End Sub
        timer.Start()
    End Sub

    ' Runs action and returns the address that the browser stand-in was asked to open.
    Function Opened(action As Action) As String
        Dim sOpened As String = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", sOpened)
        action()
        For i = 1 To 50
            If IO.File.ReadAllText(sOpened) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return IO.File.ReadAllText(sOpened).TrimEnd()
    End Function

    ' Writes the test cabinet, an ADF file alone in its folder, and returns its path.
    Function WriteAdf() As String
        Dim sAdf As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "hc-test")).FullName, "invoices.adf")
        IO.File.WriteAllLines(sAdf, {"[DN31]", "displayname=Invoices", "guid=6f1c", "[FIELDS]", "count=5", "1=InvoiceNo,12", "2=Customer,13",
            "3=Process,20", "4=Year,30", "5=Date,64", "[DOCS]", "count=5",
            "1=12,4711,13,Jones,20,P-100,30,2023", "2=12,4712,13,Smith,20,P-100,30,2024", "3=12,4713,13,Jones,20,P-200,30,2024",
            "4=12,4714,13,Miller,20,P-200,30,2024", "5=12,4715,13,Miller,20,P-200,30,2023"})
        Return sAdf
    End Function
End Module
