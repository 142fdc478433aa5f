Partial Public Class Entry

    '''<summary>
    '''siteLabel コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents siteLabel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''errorPanel コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents errorPanel As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''testButton コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents testButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''seiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents seiKanji As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''meiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents meiKanji As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''seiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents seiKana As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''meiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents meiKana As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''birthYear コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents birthYear As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''birthMonth コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents birthMonth As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''birthDay コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents birthDay As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''gender コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents gender As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''zip1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents zip1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''zip2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents zip2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''address1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents address1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''address2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents address2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''address3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents address3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''address4 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents address4 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents tel1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents tel2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents tel3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''mtel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents mtel1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''mtel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents mtel2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''mtel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents mtel3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''email1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents email1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''email2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents email2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''occupation コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents occupation As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''watermark コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents watermark As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''wmnum コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents wmnum As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''next コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents [next] As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''reqValSeiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValSeiKanji As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValSeiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValSeiKanji As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValMeiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValMeiKanji As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValMeiKanji コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValMeiKanji As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValSeiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValSeiKana As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''regValSeiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents regValSeiKana As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''regValSeiKana2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents regValSeiKana2 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''reqValMeiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValMeiKana As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''regValMeiKana コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents regValMeiKana As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''regValMeiKana2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents regValMeiKana2 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''reqValBirthYear コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValBirthYear As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValBirthYear コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValBirthYear As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValBirthMonth コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValBirthMonth As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValBirthMonth コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValBirthMonth As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValBirthDay コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValBirthDay As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValBirthDay コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValBirthDay As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValBirthDate コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValBirthDate As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValGender コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValGender As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValZip1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValZip1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValZip1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValZip1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValZip2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValZip2 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValZip2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValZip2 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValAddress1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValAddress1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValAddress1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValAddress1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValAddress2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValAddress2 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValAddress2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValAddress2 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValAddress3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValAddress3 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValAddress3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValAddress3 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValAddress4 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValAddress4 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValTel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValTel1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValTel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValTel1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValTel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValTel2 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValTel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValTel2 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValTel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValTel3 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValTel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValTel3 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValTel コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValTel As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValMtel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValMtel1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValMtel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValMtel1 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValMtel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValMtel2 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValMtel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValMtel2 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValMtel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValMtel3 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValMtel3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValMtel3 As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''cusValMtel コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValMtel As Global.System.Web.UI.WebControls.CustomValidator

    '''<summary>
    '''reqValEmail1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValEmail1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''regValEmail1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents regValEmail1 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''compValEmail コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents compValEmail As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''reqValOccupation コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents reqValOccupation As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''cusValWatermark コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents cusValWatermark As Global.System.Web.UI.WebControls.CustomValidator
End Class
