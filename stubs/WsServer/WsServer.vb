' Stand-in for the vendor's SOAP update service: asks <NR12_API>update/check (the ApiServer stand-in).
Public Module WsServer
    Public Structure checkupdate
        Public success As String
        Public address As String
    End Structure

    Public Function checkupdatebyphp(productId As String, version As String) As checkupdate
        Dim base As String = If(Environment.GetEnvironmentVariable("NR12_API"), "http://127.0.0.1:18612/")
        If Not base.EndsWith("/") Then base &= "/"
        Dim json As String
        Using wc As New Net.WebClient() With {.Encoding = Text.Encoding.UTF8}
            json = wc.DownloadString(base & "update/check?pid=" & Uri.EscapeDataString(If(productId, "")) & "&ver=" & Uri.EscapeDataString(If(version, "")))
        End Using
        Return New checkupdate With {.success = Field(json, "success"), .address = Field(json, "address")}
    End Function

    Private Function Field(json As String, name As String) As String
        Dim m = Text.RegularExpressions.Regex.Match(json, """" & name & """\s*:\s*""((?:[^""\\]|\\.)*)""")
        Return If(m.Success, Text.RegularExpressions.Regex.Unescape(m.Groups(1).Value), Nothing)
    End Function
End Module
