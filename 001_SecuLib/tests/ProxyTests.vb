Imports System.Net
Imports SecuLib

''' <summary>
''' These tests share SecuLib's module-level proxy settings (mMain), so each assignment carries over
''' to every later Prepared call within the test.
''' </summary>
Public Class ProxyTests
    Private Shared Function Prepared() As HttpWebRequest
        Dim request = CType(WebRequest.Create("http://licence.example.local/validate"), HttpWebRequest)
        ' Each call uses a new licence; InitWebRequest is the override that reads the mMain
        ' settings and sets request.Proxy.
        Call New CustomCryptoLicense().InitWebRequest(request)
        Return request
    End Function

    <Fact>
    Public Sub LicenceRequestGoesThroughTheConfiguredProxy()
        mMain.bProxy = True
        mMain.sProxyAddress = "proxy.example.local"
        mMain.sProxyPort = "3128"
        mMain.sProxyUser = Nothing
        Dim proxy = CType(Prepared().Proxy, WebProxy)
        Assert.Equal("http://proxy.example.local:3128/", proxy.Address.ToString())
        Assert.Null(proxy.Credentials)
        mMain.sProxyUser = "alice"
        mMain.sProxyPass = "secret"
        Assert.Equal("alice", CType(CType(Prepared().Proxy, WebProxy).Credentials, NetworkCredential).UserName)
        ' When the proxy is switched off, the request keeps the platform's default proxy object
        ' itself.
        mMain.bProxy = False
        Assert.Same(WebRequest.DefaultWebProxy, Prepared().Proxy)
    End Sub
End Class
