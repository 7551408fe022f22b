Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Partial Class Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The ReturnUrl is URL-encoded so that it stays a single query value on the Register link.
        RegisterHyperLink.NavigateUrl = "Register.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Request.QueryString("ReturnUrl"))

    End Sub

End Class
