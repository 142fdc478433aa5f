Option Strict On
Option Explicit On


Partial Public Class CSVDownload

    '''<summary>
    '''errorMessageコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents errorMessage As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''fromDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents fromDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''toDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents toDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''downloadコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents download As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''reqValFromDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValFromDate As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValFromDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValFromDate As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValToDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValToDate As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValToDateコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValToDate As Global.System.Web.UI.WebControls.CustomValidator
End Class
