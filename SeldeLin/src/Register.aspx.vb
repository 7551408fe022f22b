Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security

Public Partial Class Register
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wizard uses the incoming ReturnUrl as its continue target; RegisterUser_CreatedUser
        ' checks it before redirecting.
        RegisterUser.ContinueDestinationPageUrl = Request.QueryString("ReturnUrl")
    End Sub

    Protected Sub RegisterUser_CreatedUser(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterUser.CreatedUser
        ' Signs the new user in at once with a cookie that is not kept after the browser session
        ' ends.
        FormsAuthentication.SetAuthCookie(RegisterUser.UserName, False) ' createPersistentCookie

        Dim continueUrl As String = RegisterUser.ContinueDestinationPageUrl
        ' An empty target or one that is not local falls back to the site root.
        If String.IsNullOrEmpty(continueUrl) OrElse Not IsLocalUrl(continueUrl) Then
            continueUrl = "~/"
        End If
        Response.Redirect(continueUrl)
    End Sub

    ''' <summary>
    ''' Returns True only for relative URLs that cannot be read as pointing to another host.
    ''' </summary>
    Private Shared Function IsLocalUrl(ByVal url As String) As Boolean
        ' "//" and backslash prefixes are refused because browsers may treat them as a link to
        ' another host.
        If url.StartsWith("//", StringComparison.Ordinal) OrElse url.StartsWith("/\", StringComparison.Ordinal) OrElse url.StartsWith("\", StringComparison.Ordinal) Then
            Return False
        End If
        ' Anything else passes only if it is well formed as a relative URI, so an absolute address
        ' with a scheme is refused.
        Return Uri.IsWellFormedUriString(url, UriKind.Relative)
    End Function

End Class
