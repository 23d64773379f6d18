' Sets SecuLib's proxy, lets the licence prepare a request and prints the proxy it set.
Module Program
    Sub Main()
        SecuLib.bProxy = True
        SecuLib.sProxyAddress = "proxy.example.local"
        SecuLib.sProxyPort = "3128"
        SecuLib.sProxyUser = "alice"
        SecuLib.sProxyPass = "secret"
        Dim request = CType(WebRequest.Create("http://licence.example.local/validate"), HttpWebRequest)
        Dim license As New SecuLib.CustomCryptoLicense()
        license.InitWebRequest(request)
        Dim proxy = CType(request.Proxy, WebProxy)
        Console.WriteLine("Proxy: " & proxy.Address.ToString())
        Console.WriteLine("Credentials set: " & (proxy.Credentials IsNot Nothing))
    End Sub
End Module
