Option Strict On
Option Explicit On


Partial Public Class ChangePassword

    '''<summary>
    '''ChangeUserPassword 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents ChangeUserPassword As Global.System.Web.UI.WebControls.ChangePassword
End Class
