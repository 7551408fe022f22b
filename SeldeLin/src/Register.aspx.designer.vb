Option Strict On
Option Explicit On

Partial Public Class Register

    '''<summary>
    '''RegisterUser 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents RegisterUser As Global.System.Web.UI.WebControls.CreateUserWizard

    '''<summary>
    '''RegisterUserWizardStep 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改變更到宣告檔案的欄位。
    '''</remarks>
    Protected WithEvents RegisterUserWizardStep As Global.System.Web.UI.WebControls.CreateUserWizardStep
End Class
