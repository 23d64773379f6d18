' Routes CryptoLicensing web requests through an optional proxy; the request hook reads the
' module's proxy fields each time a request is prepared, so changed settings apply to later
' requests.
Imports System.Net
Imports LogicNP.CryptoLicensing

Module mMain
    Friend Class CustomCryptoLicense
        Inherits CryptoLicense

        Public Overrides Sub InitWebRequest(ByVal request As System.Net.HttpWebRequest)
            If bProxy = True Then
                Dim _webproxy As New WebProxy("http://" & sProxyAddress & ":" & sProxyPort)
                ' Credentials are attached only when a user name is set; an empty or Nothing user
                ' leaves the proxy unauthenticated.
                If sProxyUser <> "" Then
                    _webproxy.Credentials = New NetworkCredential(sProxyUser, sProxyPass)
                End If
                request.Proxy = _webproxy
            End If
        End Sub
    End Class

    Friend isoLang As Byte = 1
    Friend bProxy As Boolean = False
    Friend bChecked As Boolean = False
    Friend sProxyAddress As String
    Friend sProxyPort As String
    Friend sProxyUser As String
    Friend sProxyPass As String
End Module
