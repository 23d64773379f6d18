Imports System.Collections.Specialized

Module TestJob
    ' Makes job 0 the only job, with the given settings ("Name=value"); every other one is "".
    Sub SetJob(ParamArray settings() As String)
        For Each p In GetType(HotConnect.My.MySettings).GetProperties()
            If p.PropertyType Is GetType(StringCollection) Then p.SetValue(HotConnect.My.MySettings.Default, New StringCollection From {""})
        Next
        For Each s In settings
            Dim kv = Split(s, "=", 2)
            GetType(HotConnect.My.MySettings).GetProperty(kv(0)).SetValue(HotConnect.My.MySettings.Default, New StringCollection From {kv(1)})
        Next
        iSelected = 0
    End Sub
End Module
