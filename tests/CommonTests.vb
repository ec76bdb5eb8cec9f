''' <summary>
''' Checks the session-expiry redirect and the Web.config styling that Common supplies by requesting
''' the setup-complete page through Reply and reading the status, headers and body it returns.
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub AnExpiredSessionIsSentToSignInWhileALiveSessionAndAPostbackPass()
        ' The server never issued this cookie, so the request starts a new session while still
        ' carrying ASP.NET_SessionId, which is the expired case.
        Dim stale As String = "ASP.NET_SessionId=AAAABBBBCCCCDDDDEEEEFFFF"
        Dim expired As Reply = Reply.Send("", stale)
        Assert.Equal(302, expired.Status)
        ' UrlEncode writes each slash of the page path as lowercase %2f.
        Assert.Equal(Reply.Setting("SignInUrl") & "?ReturnUrl=%2fadmin%2fpasswordresetportal%2fsetupcomplete.aspx", expired.Headers("Location"))
        ' The redirect ends the response, so neither the styling nor the page text is sent.
        Assert.DoesNotContain("<style", expired.Body)
        Assert.DoesNotContain("Setup Complete", expired.Body)

        Dim first As Reply = Reply.Send("")
        Assert.Equal(200, Reply.Send("", first.Cookie()).Status)
        Assert.Equal(200, Reply.Send("", stale, first.PostBack()).Status)
    End Sub

    <Fact>
    Public Sub TheHeadCarriesTheStylingFromWebConfigBeforeTheResource()
        Dim body As String = Reply.Send("").Body
        Dim style As Integer = body.IndexOf("<style type=""text/css"">body { font-family: " & Reply.Setting("FontFamily") & "; font-size: " & Reply.Setting("FontSize") & "; }</style>")
        ' If the style element is missing, IndexOf gives -1, which falls below the title's index
        ' and fails the range check.
        Assert.InRange(style, body.IndexOf("<title>"), body.IndexOf("<meta http-equiv=""Content-Type""") - 1)
    End Sub

End Class
