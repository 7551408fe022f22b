''' <summary>
''' Master page shell whose Load handler is empty, adding no server-side behaviour.
''' </summary>
Public Class Site
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
