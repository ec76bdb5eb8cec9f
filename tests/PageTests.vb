''' <summary>
''' Drives the setup-complete page through Reply with a first GET, then postbacks built from that
''' reply's own hidden fields and session cookie. Each test judges only the HTTP status and the
''' rendered markup.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub FirstLoadRendersTheResourceTheEncryptedViewStateAndTheAjaxFramework()
        Dim page As Reply = Reply.Send("")
        Assert.Equal(200, page.Status)
        Assert.Contains("<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />", page.Body)
        Assert.Contains("Password Reset Portal Setup Complete", page.Body)
        Assert.Contains("The setup of the Password Reset Portal is complete.", page.Body)
        ' \b keeps tags whose names merely begin with "div" out of the count, so equal counts mean
        ' the divs open and close in pairs.
        Assert.Equal(Regex.Matches(page.Body, "<div\b").Count, Regex.Matches(page.Body, "</div>").Count)
        Assert.Contains("<div id=""MainPanel"" class=""mainPanel"" style=""height:100%;width:100%;"">", page.Body)
        Assert.Contains("/ScriptResource.axd?", page.Body)
        Assert.Contains("function pageLoad(sender, args)", page.Body)
        Assert.Contains("Sys.Application.initialize();", page.Body)
        Dim viewState As Byte() = Convert.FromBase64String(page.HiddenField("__VIEWSTATE"))
        Assert.NotEmpty(viewState)
        ' Readable serialized text would show in the ASCII decoding, so finding no styling text
        ' there shows the view state is encrypted.
        Assert.DoesNotContain("font-family", Encoding.ASCII.GetString(viewState))
    End Sub

    <Fact>
    Public Sub PostbackRendersThePageAgainFromItsViewState()
        Dim first As Reply = Reply.Send("")
        ' PostBack sends back every hidden field, __VIEWSTATE among them, together with the
        ' session cookie the first reply set.
        Dim postback As Reply = Reply.Send("", first.Cookie(), first.PostBack())
        Assert.Equal(200, postback.Status)
        Assert.Contains("Password Reset Portal Setup Complete", postback.Body)
        ' Page_Load writes the styling on the first load only: a postback has it from the view state.
        Assert.Contains("<style type=""text/css"">", postback.Body)
    End Sub

    <Fact>
    Public Sub MarkupLikeInputIsRefusedInTheQueryStringAndTheForm()
        Dim first As Reply = Reply.Send("")
        ' Markup-like input arrives once in a GET query string and once appended to a postback
        ' form, and ASP.NET request validation should reject both.
        For Each refused As Reply In {Reply.Send("?name=%3Cb%3E"), Reply.Send("", first.Cookie(), first.PostBack() & "&name=%3Cb%3E")}
            Assert.Equal(500, refused.Status)
            Assert.Contains("potentially dangerous", refused.Body)
            ' The rejection happens before the page renders, so none of its text reaches the body.
            Assert.DoesNotContain("Password Reset Portal Setup Complete", refused.Body)
        Next
    End Sub

End Class
