' Code-behind that, on first load only, runs the shared session status query for this path and
' fills litHead with styling.
Imports System.Security.Cryptography
Imports Telerik.Web.UI
Imports System.Web
Imports System.Web.UI

Partial Class admin_passwordresetportal_setupcomplete
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip both calls; litHead keeps its text through view state.
        If Not Page.IsPostBack Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = System.Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()
        End If
    End Sub

End Class
