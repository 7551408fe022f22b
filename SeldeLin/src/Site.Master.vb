''' <summary>
''' Master page offering content pages two placeholders, HeadContent and MainContent, which they
''' fill with their own markup.
''' </summary>
Public Class Site
    Inherits System.Web.UI.MasterPage

    '''<summary>
    '''Control HeadContent.
    '''</summary>
    Protected WithEvents HeadContent As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''Control MainContent.
    '''</summary>
    Protected WithEvents MainContent As Global.System.Web.UI.WebControls.ContentPlaceHolder

    ''' <summary>
    ''' Empty, so loading the master page adds no behaviour beyond the base MasterPage.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
