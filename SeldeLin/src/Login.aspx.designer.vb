Option Strict On
Option Explicit On

Partial Public Class Login

    '''<summary>
    '''RegisterHyperLink 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents RegisterHyperLink As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''LoginUser 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents LoginUser As Global.System.Web.UI.WebControls.Login
End Class
