Option Strict On
Option Explicit On

Partial Public Class Thankyou

    '''<summary>
    '''siteLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents siteLabel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''requestNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents requestNo As Global.System.Web.UI.WebControls.Label
End Class
