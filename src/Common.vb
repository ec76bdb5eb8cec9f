Namespace Passwordstate
    Public Class Common

        ''' <summary>
        ''' Turns away a request whose session has expired: it carries a session cookie, yet ASP.NET
        ''' had to start a new session. It is redirected to the sign-in page and nothing more is sent.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal path As String)
            Dim context As HttpContext = HttpContext.Current
            Dim cookieHeader As String = context.Request.Headers("Cookie")
            If context.Session.IsNewSession AndAlso cookieHeader IsNot Nothing AndAlso cookieHeader.Contains("ASP.NET_SessionId=") Then
                context.Response.Redirect(WebConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(path), True)
            End If
        End Sub

        ''' <summary>The page's style element, built from the styling settings in Web.config.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Dim settings As NameValueCollection = WebConfigurationManager.AppSettings
            Return String.Format("<style type=""text/css"">body {{ font-family: {0}; font-size: {1}; }}</style>", settings("FontFamily"), settings("FontSize"))
        End Function

    End Class
End Namespace
