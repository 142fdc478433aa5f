Option Strict On
Option Explicit On


Partial Public Class NewUser

    '''<summary>
    '''errorMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents errorMessage As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''operatorId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents operatorId As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''operatorName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents operatorName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''role control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents role As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''password1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents password1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''password2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents password2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''back control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents back As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''next control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents [next] As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''reqValOperatorId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents reqValOperatorId As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValOperatorId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cusValOperatorId As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValOperatorName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents reqValOperatorName As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValOperatorName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cusValOperatorName As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValRole control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cusValRole As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValPassword1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cusValPassword1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''compValPassword control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents compValPassword As Global.System.Web.UI.WebControls.CompareValidator
End Class
