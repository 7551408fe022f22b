Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The account pages of the sales site (SeldeLin: Login, Register, ChangePassword, ChangePasswordSuccess;
''' SaleOrder: WebForm3) over HTTP, signing in through the membership stand-in (stubs/Membership).
''' </summary>
Public Class AccountPagesTests
    Private Site As New SiteBrowser
    Private ReadOnly UserName As String = "u" & Guid.NewGuid().ToString("N").Substring(0, 10)

    ''' <summary>The name, less the page's prefix, of the input whose ID is given.</summary>
    Private Function Field(ByVal ID As String) As String
        Return Regex.Match(Site.Html, "name=""ctl00\$MainContent\$([^""]*\$" & ID & ")""").Groups(1).Value
    End Function

    ''' <summary>Registers UserName from Login.aspx's register link, on the way to ChangePassword.aspx.</summary>
    Private Sub Register(ByVal Password As String)
        Site.Open("Login.aspx?ReturnUrl=%2fChangePassword.aspx")
        Site.Open(WebUtility.HtmlDecode(Regex.Match(Site.Html, "href=""(Register\.aspx[^""]*)""").Groups(1).Value))
        Site.Post(Field("UserName"), UserName, Field("Password"), Password, Field("ConfirmPassword"), Password,
                  Field("Email"), UserName & "@example.com", Field("StepNextButtonButton"), "Create User")
    End Sub

    ''' <summary>A new visitor opens ChangePassword.aspx, is sent to Login.aspx and logs in there.</summary>
    Private Sub LogIn(ByVal Password As String)
        Site = New SiteBrowser
        Site.Open("ChangePassword.aspx")
        Site.Post(Field("UserName"), UserName, Field("Password"), Password, Field("LoginButton"), "Log In")
    End Sub

    <Fact>
    Public Sub RegisteredUserLogsInAndAWrongPasswordIsRefused()
        Register("first1")
        Assert.Contains("Change Your Password", Site.Html)
        LogIn("wrong1")
        Assert.Contains("Your login attempt was not successful. Please try again.", Site.Html)
        Assert.DoesNotContain("Change Your Password", Site.Html)
        LogIn("first1")
        Assert.Contains("Change Your Password", Site.Html)
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesTheOldOne()
        Register("first1")
        Site.Post(Field("CurrentPassword"), "first1", Field("NewPassword"), "second2", Field("ConfirmNewPassword"), "second2",
                  Field("ChangePasswordPushButton"), "Change Password")
        Site.Open(Regex.Match(Site.Html, "href=""(ChangePasswordSuccess\.aspx)""").Groups(1).Value)
        Assert.Contains("Your password has been changed successfully.", Site.Html)
        LogIn("first1")
        Assert.Contains("Your login attempt was not successful. Please try again.", Site.Html)
        LogIn("second2")
        Assert.Contains("Change Your Password", Site.Html)
    End Sub

    <Fact>
    Public Sub WebForm3Opens()
        Assert.Contains("id=""CrystalReportViewer1""", Site.Open("WebForm3.aspx"))
    End Sub
End Class
