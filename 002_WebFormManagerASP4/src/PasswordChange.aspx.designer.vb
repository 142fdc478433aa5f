Option Strict On
Option Explicit On


Partial Public Class PasswordChange

    '''<summary>
    '''errorMessageコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents errorMessage As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''operatorIdコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents operatorId As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''oldPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents oldPassword As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''newPassword1コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents newPassword1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''newPassword2コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents newPassword2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''backコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents back As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''nextコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents [next] As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''reqValOperatorIdコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValOperatorId As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''reqValOldPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValOldPassword As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''reqValNewPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValNewPassword As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''compValPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents compValPassword As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''cusValOldPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValOldPassword As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValNewPasswordコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValNewPassword As Global.System.Web.UI.WebControls.CustomValidator
End Class
