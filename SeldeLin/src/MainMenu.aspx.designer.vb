Option Strict On
Option Explicit On


Partial Public Class MainMenu

    '''<summary>
    '''btnLogOn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnLogOn As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''lblSaleName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSaleName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnQuotation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnQuotation As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnSOMain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSOMain As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnSOBooking control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSOBooking As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnSOReport control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSOReport As Global.System.Web.UI.WebControls.LinkButton
End Class
