''' <summary>One request to the page as the site serves it at $SITE_URL: its status, headers and body.</summary>
Public Class Reply
    Public Status As Integer
    Public Headers As WebHeaderCollection
    Public Body As String

    Public Shared Function Send(ByVal query As String, Optional ByVal cookie As String = Nothing, Optional ByVal form As String = Nothing) As Reply
        Dim request As HttpWebRequest = CType(WebRequest.Create(Environment.GetEnvironmentVariable("SITE_URL") & "/admin/passwordresetportal/setupcomplete.aspx" & query), HttpWebRequest)
        request.AllowAutoRedirect = False
        If cookie IsNot Nothing Then request.Headers.Add("Cookie", cookie)
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(form)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch e As WebException When e.Response IsNot Nothing
            response = CType(e.Response, HttpWebResponse)
        End Try
        Using reader As New StreamReader(response.GetResponseStream())
            Return New Reply With {.Status = CInt(response.StatusCode), .Headers = response.Headers, .Body = reader.ReadToEnd()}
        End Using
    End Function

    ''' <summary>The session cookie that the reply set, as a request's Cookie header.</summary>
    Public Function Cookie() As String
        Return Headers("Set-Cookie").Split(";"c)(0)
    End Function

    Public Function HiddenField(ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Body, "name=""" & name & """ id=""" & name & """ value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The form's own fields as a postback sends them, its view state among them.</summary>
    Public Function PostBack() As String
        Return String.Join("&", From m As Match In Regex.Matches(Body, "<input type=""hidden"" name=""([^""]+)""")
                                Select m.Groups(1).Value & "=" & Uri.EscapeDataString(HiddenField(m.Groups(1).Value)))
    End Function

    ''' <summary>A setting from src/Web.config, which the build copies beside the tests.</summary>
    Public Shared Function Setting(ByVal key As String) As String
        Return XDocument.Load("Web.config").Descendants("add").First(Function(e) e.@key = key).@value
    End Function
End Class
