' Stand-in for the licence class of the CryptoLicensing package, which no registry serves.
' It holds only the member that SecuLib overrides; it validates nothing.
Imports System.Net

Namespace LogicNP.CryptoLicensing
    Public Class CryptoLicense
        ''' <summary>Called for each web request the licence makes; the base does nothing.</summary>
        Public Overridable Sub InitWebRequest(request As HttpWebRequest)
        End Sub
    End Class
End Namespace
