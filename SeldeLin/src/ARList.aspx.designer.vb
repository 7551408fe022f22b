Option Strict On
Option Explicit On


Partial Public Class ARList

    '''<summary>
    '''form1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Button4 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents Button4 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''txtSales 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents txtSales As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtARSearch 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents txtARSearch As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DRJOINAR 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents DRJOINAR As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnSearchAR 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents btnSearchAR As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''GridView1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents GridView1 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''lblSelectCode 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents lblSelectCode As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSelectName 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents lblSelectName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HlblSelectCode 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents HlblSelectCode As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HlblSelectName 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents HlblSelectName As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HlblSelectAddress 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents HlblSelectAddress As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HlblSelectPhone 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents HlblSelectPhone As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HlblSelectMobile 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents HlblSelectMobile As Global.System.Web.UI.WebControls.HiddenField
End Class
