Option Strict On
Option Explicit On


Partial Public Class PasswordChangeConfirm

    '''<summary>
    '''operatorIdコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents operatorId As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''oldPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents oldPassword As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''newPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents newPassword As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''backコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents back As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''saveコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents save As Global.System.Web.UI.WebControls.Button
End Class
