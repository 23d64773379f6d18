' Builds a signed job-archive result-list URL. Each filter field gets a wildcard or exact filter,
' and the filters plus viewer options are Base64-encoded twice into the q parameter. An
' HMAC-SHA256 signature over the path-and-query part is then appended. GetJobArchivUrl is the only
' non-private function, and GetSignature and getHexString serve it.
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography

Module mJR

    Friend Function GetJobArchivUrl(ByVal baseUrl As String, userName As String, signatureKey As String, resultID As String, filterFields As String, wildCards As Boolean, searchVal As String, Optional testMode As Boolean = False) As String

        Dim actionUrl As String = Mid(baseUrl, InStrRev(baseUrl, "/"))
        Dim mainUrl As String = Left(baseUrl, InStrRev(baseUrl, "/") - 1)

        Dim filterString As String = ""
        Dim filterBase64 As String
        Dim qBase64 As String
        Dim completeUrl As String
        Dim signature As String

        ' Removing CR lets CRLF or LF lists split into one field per line; an empty filterFields
        ' yields one empty field.
        Dim filters() As String = Split(Replace(filterFields, vbCr, ""), vbLf)
        For Each field In filters
            Dim v As String = ""
            If testMode Then
                v = InputBox("Geben Sie einen Wert für das Feld: " & field & " an")
            Else
                v = searchVal
            End If

            If wildCards Then
                If Not v.StartsWith("%") Then
                    v = "%" & v
                End If
                If Not v.EndsWith("%") Then
                    v = v & "%"
                End If
            End If

            ' A value containing "%" gets type 3, otherwise type 1; with wildCards on, "abc"
            ' becomes "%abc%" and so always type 3.
            If v.Contains("%") Then
                filterString = filterString & field & "[type]=3&" & field & "[value]=" & WebUtility.UrlEncode(v) & "&"
            Else
                filterString = filterString & field & "[type]=1&" & field & "[value]=" & WebUtility.UrlEncode(v) & "&"
            End If
        Next
        If userName = "" Then
            userName = Environment.UserName
        End If
        filterBase64 = Convert.ToBase64String(Encoding.Default.GetBytes(filterString.TrimEnd("&"c)))
        qBase64 = "viewer=default&viewMode=auto&username=" & userName & "&filters=" & WebUtility.UrlEncode(filterBase64)
        ' Base64 can contain "+", "/" and "=", so it is URL-encoded before going into each query.
        qBase64 = WebUtility.UrlEncode(Convert.ToBase64String(Encoding.Default.GetBytes(qBase64)))
        completeUrl = actionUrl & "/modules/jobarchive/index.php?action=showresultlist&id=" & resultID & "&q=" & qBase64
        ' Only the path and query are signed, not mainUrl.
        signature = GetSignature(completeUrl, signatureKey)
        Return mainUrl & completeUrl & "&signature=" & signature

    End Function

    Private Function GetSignature(url As String, signatureKey As String) As String

        ' The key is SHA-512 hashed, and its 128-character lowercase hex text becomes the HMAC
        ' key.
        Dim keyHash = SHA512.Create().ComputeHash(Encoding.UTF8.GetBytes(signatureKey))
        Dim hmac = New HMACSHA256(Encoding.ASCII.GetBytes(getHexString(keyHash)))
        Return getHexString(hmac.ComputeHash(Encoding.ASCII.GetBytes(url)))

    End Function

    Private Function getHexString(ByVal inputBytes() As Byte) As String
        ' BitConverter yields "AB-CD"; stripping dashes and lowercasing gives "abcd".
        Return BitConverter.ToString(inputBytes).Replace("-", "").ToLower
    End Function

End Module
