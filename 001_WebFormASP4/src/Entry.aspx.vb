' Runs the entry form of a registration flow: on first display it sets the validator messages and
' patterns, loads the gender and occupation lists, refills the fields from a previous EntryData
' kept in session and issues a new five-digit image code. When the next button is clicked, the
' text is trimmed, the standard validators run, then CustomValidate and the image-code check
' adjust or add results. Only a fully valid page copies the fields into an EntryData, stores it in
' session and redirects to Confirm.aspx. Consecutive wrong image codes are counted in session, and
' reaching the configured limit redirects to WatermarkError.aspx.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Public Class Entry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Session key for the number of consecutive wrong image codes; Is5time increments and resets
    ''' it, and a correct code in WatermarkValidation sets it back to 0.
    ''' </summary>
    Const sessionId5time = "WMInputCt"   'ウォーターマーク5回入力チェック

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        siteLabel.Text = Util.GetSiteLabel()
        'テスト時のみ「自動入力」を追加
        If Util.GetAppSetting("TEST_MODE").ToUpper() = "ON" Then
            ' Visibility is set on every request, postbacks included, and the button shows only
            ' when TEST_MODE equals "ON" in any letter case.
            testButton.Visible = True
        Else
            testButton.Visible = False
        End If

        ' Asks browsers and proxies not to cache the page, so each display is fetched from the
        ' server.
        Response.CacheControl = "no-cache"

        ' Messages, patterns, list items and the image code are set up only on first display; on
        ' postback the code is kept, so the code the user reads is the one WatermarkValidation
        ' compares against.
        If Not IsPostBack Then
            'エラーメッセージの設定
            reqValSeiKanji.ErrorMessage = "姓（漢字）は必須項目です"
            reqValMeiKanji.ErrorMessage = "名（漢字）は必須項目です"
            reqValSeiKana.ErrorMessage = "姓（カナ）は必須項目です"
            reqValMeiKana.ErrorMessage = "名（カナ）は必須項目です"
            regValSeiKana.ErrorMessage = "姓（カナ）はカタカナで入力してください"
            regValSeiKana2.ErrorMessage = "姓（カナ）は20文字以内で入力してください"
            regValMeiKana.ErrorMessage = "名（カナ）はカタカナで入力してください"
            regValMeiKana2.ErrorMessage = "名（カナ）は20文字以内で入力してください"
            reqValBirthYear.ErrorMessage = "生年月日（年）は必須項目です"
            cusValBirthYear.ErrorMessage = "生年月日（年）は4桁の数字で入力してください"
            reqValBirthMonth.ErrorMessage = "生年月日（月）は必須項目です"
            cusValBirthMonth.ErrorMessage = "生年月日（月）は数字で入力してください"
            reqValBirthDay.ErrorMessage = "生年月日（日）は必須項目です"
            cusValBirthDay.ErrorMessage = "生年月日（日）は数字で入力してください"
            cusValGender.ErrorMessage = "性別を選択してください"
            reqValZip1.ErrorMessage = "郵便番号（前半3桁）は必須項目です"
            reqValZip2.ErrorMessage = "郵便番号（後半4桁）は必須項目です"
            reqValAddress1.ErrorMessage = "都道府県は必須項目です"
            reqValAddress2.ErrorMessage = "市区郡は必須項目です"
            reqValAddress3.ErrorMessage = "町名・番地は必須項目です"
            reqValTel1.ErrorMessage = "電話番号（市外局番）は必須項目です"
            reqValTel2.ErrorMessage = "電話番号（局番）は必須項目です"
            reqValTel3.ErrorMessage = "電話番号（枝番）は必須項目です"
            reqValMtel1.ErrorMessage = "携帯番号（先頭）は必須項目です"
            reqValMtel2.ErrorMessage = "携帯番号（中央）は必須項目です"
            reqValMtel3.ErrorMessage = "携帯番号（末尾）は必須項目です"
            reqValEmail1.ErrorMessage = "メールアドレスは必須項目です"
            regValEmail1.ErrorMessage = "メールアドレスの形式が不正です"
            compValEmail.ErrorMessage = "メールアドレスとメールアドレス（確認）が一致していません"
            reqValOccupation.ErrorMessage = "職業を選択してください"
            cusValWatermark.ErrorMessage = "画像認証コードが間違っています"

            '正規表現の設定
            regValSeiKana.ValidationExpression = "^[ ]*[ァ-ヶー]+[ ]*$"   '<- 先頭後続空白許容
            ' Both kana patterns allow half-width spaces only before or after a run of katakana
            ' and the prolonged sound mark, e.g. "ヤマダ " matches but "ヤ マダ" does not.
            regValMeiKana.ValidationExpression = "^[ ]*[ァ-ヶー]+[ ]*$"
            ' The dot also matches spaces, so the limit is loose: two leading spaces plus 20
            ' characters (22 in all) still match.
            regValSeiKana2.ValidationExpression = "^[ ]*.{1,20}[ ]*$"
            regValMeiKana2.ValidationExpression = "^[ ]*.{1,20}[ ]*$"
            regValEmail1.ValidationExpression = "^[a-zA-Z_0-9]+([-+.][a-zA-Z_0-9]+)*@[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*\.[a-zA-Z_0-9]+([-.][a-zA-Z_0-9]+)*$"

            'DBから性別読み込み
            Util.AddListItem(gender, "1")

            'DBから職業読み込み
            Util.AddListItem(occupation, "2")

            ' Present when next_Click stored input earlier in this session, so returning to this
            ' page shows the earlier values.
            If Session("entryData") IsNot Nothing Then
                Dim inputData As EntryData
                inputData = Session("entryData")
                seiKanji.Text = inputData.SeiKanji
                meiKanji.Text = inputData.MeiKanji
                seiKana.Text = inputData.SeiKana
                meiKana.Text = inputData.MeiKana
                birthYear.Text = inputData.BirthYear
                birthMonth.Text = inputData.BirthMonth
                birthDay.Text = inputData.BirthDay
                ' The stored codes must be among the items just loaded by Util.AddListItem for the
                ' selection to apply.
                gender.SelectedValue = inputData.Gender
                zip1.Text = inputData.Zip1
                zip2.Text = inputData.Zip2
                address1.Text = inputData.Address1
                address2.Text = inputData.Address2
                address3.Text = inputData.Address3
                address4.Text = inputData.Address4
                tel1.Text = inputData.Tel1
                tel2.Text = inputData.Tel2
                tel3.Text = inputData.Tel3
                mtel1.Text = inputData.Mtel1
                mtel2.Text = inputData.Mtel2
                mtel3.Text = inputData.Mtel3
                ' The same address goes into both boxes so the compare validator passes without
                ' retyping.
                email1.Text = inputData.Email
                email2.Text = inputData.Email
                occupation.SelectedValue = inputData.Occupation
            End If

            '表示時のウォーターマークを生成する。
            Dim randomBytes(3) As Byte
            ' Four random bytes give an unsigned 32-bit value; taking it mod 89999 and adding
            ' 10000 keeps the code within 10000..99998, always five digits. Example: 123456 mod
            ' 89999 = 33457, giving 43457.
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(randomBytes)
            End Using
            Dim waterMarkStringNo As Integer = 10000 + CInt(BitConverter.ToUInt32(randomBytes, 0) Mod 89999UI)
            Session("WaterMarkNo") = waterMarkStringNo.ToString()
            ' The tick count only makes each image URL distinct, so the browser requests a fresh
            ' image instead of showing a cached one.
            watermark.ImageUrl = "watermark.aspx?a=" & DateTime.Now.Ticks.ToString()
        End If

    End Sub

    ''' <summary>
    ''' Order matters: trimming comes first so validators see trimmed text, and CustomValidate must
    ''' follow Page.Validate because it overrides results Page.Validate has just set.
    ''' </summary>
    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click
        'テキストのトリム
        TrimSpace()

        'バリデーションチェック
        Page.Validate()

        'カスタムチェック
        CustomValidate()

        '画像認証チェック
        WatermarkValidation()

        ' Page.IsValid combines every validator's IsValid, including the overrides made above; on
        ' failure the page is shown again with the same image code and the messages.
        If Page.IsValid = False Then
            Exit Sub
        End If

        Dim inputData As New EntryData
        inputData.SeiKanji = seiKanji.Text
        inputData.MeiKanji = meiKanji.Text
        inputData.SeiKana = seiKana.Text
        inputData.MeiKana = meiKana.Text
        inputData.BirthYear = birthYear.Text
        ' One-digit month and day are zero-padded, e.g. "5" becomes "05"; the year is stored as
        ' typed.
        If birthMonth.Text.Length = 1 Then
            inputData.BirthMonth = "0" & birthMonth.Text
        Else
            inputData.BirthMonth = birthMonth.Text
        End If
        If birthDay.Text.Length = 1 Then
            inputData.BirthDay = "0" & birthDay.Text
        Else
            inputData.BirthDay = birthDay.Text
        End If
        inputData.Gender = gender.SelectedValue
        ' Category "1" (and "2" for occupation below) must match the codes used with
        ' Util.AddListItem in Page_Load, so the display text matches the chosen list item.
        inputData.GenderText = Util.GetDataName("1", inputData.Gender)
        inputData.Zip1 = zip1.Text
        inputData.Zip2 = zip2.Text
        inputData.Address1 = address1.Text
        inputData.Address2 = address2.Text
        inputData.Address3 = address3.Text
        inputData.Address4 = address4.Text
        inputData.Tel1 = tel1.Text
        inputData.Tel2 = tel2.Text
        inputData.Tel3 = tel3.Text
        inputData.Mtel1 = mtel1.Text
        inputData.Mtel2 = mtel2.Text
        inputData.Mtel3 = mtel3.Text
        inputData.Email = email1.Text
        inputData.Occupation = occupation.SelectedValue
        inputData.OccupationText = Util.GetDataName("2", inputData.Occupation)

        'アクセスログ
        inputData.IPAddress = HttpContext.Current.Request.UserHostAddress
        ' The client address and session id are kept with the input for the access log.
        inputData.SessionId = Me.Session.SessionID

        ' Both session entries have to be written before Response.Redirect, which ends the
        ' request.
        Session("entryData") = inputData
        Session(ScreenDef.sessionID_PID) = ScreenDef.pageId_Confirm

        Response.Redirect("Confirm.aspx")
    End Sub

    ''' <summary>
    ''' 文字列の前後の空白を削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TrimSpace()
        ' String.Trim removes any Unicode white space, full-width spaces included, and writing the
        ' result back means the page is redisplayed with trimmed values; gender, occupation and
        ' the image code field are not handled here.
        seiKanji.Text = seiKanji.Text.Trim()
        meiKanji.Text = meiKanji.Text.Trim()
        seiKana.Text = seiKana.Text.Trim()
        meiKana.Text = meiKana.Text.Trim()
        birthYear.Text = birthYear.Text.Trim()
        birthMonth.Text = birthMonth.Text.Trim()
        birthDay.Text = birthDay.Text.Trim()
        zip1.Text = zip1.Text.Trim()
        zip2.Text = zip2.Text.Trim()
        address1.Text = address1.Text.Trim()
        address2.Text = address2.Text.Trim()
        address3.Text = address3.Text.Trim()
        address4.Text = address4.Text.Trim()
        tel1.Text = tel1.Text.Trim()
        tel2.Text = tel2.Text.Trim()
        tel3.Text = tel3.Text.Trim()
        mtel1.Text = mtel1.Text.Trim()
        mtel2.Text = mtel2.Text.Trim()
        mtel3.Text = mtel3.Text.Trim()
        email1.Text = email1.Text.Trim()
        email2.Text = email2.Text.Trim()
    End Sub

    ''' <summary>
    ''' カスタムバリデーションチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CustomValidate()
        '性別チェック
        If gender.SelectedItem Is Nothing Then
            ' Only this method sets cusValGender, since it is not among the validators handled by
            ' CustomValidate_ServerValidate.
            cusValGender.IsValid = False
        End If

        '電話番号チェック
        Dim telResult As Integer
        ' Each flag is 1 when all three parts of its number are empty and 0 otherwise.
        Dim mtelResult As Integer
        Dim result As Integer

        If tel1.Text <> "" OrElse tel2.Text <> "" OrElse tel3.Text <> "" Then
            telResult = 0
        Else
            telResult = 1
        End If

        If mtel1.Text <> "" OrElse mtel2.Text <> "" OrElse mtel3.Text <> "" Then
            mtelResult = 0
        Else
            mtelResult = 1
        End If

        ' Bitwise And of the 0/1 flags yields 1 only when both the home and the mobile number are
        ' entirely empty.
        result = telResult And mtelResult

        If result Then
            '電話番号と携帯番号が未入力
            cusValTel.IsValid = False
            cusValTel.ErrorMessage = "自宅電話番号か携帯電話番号のどちらかは入力してください"
            ' Clearing the required validators leaves the single combined message as the only
            ' phone error shown.
            reqValTel1.IsValid = True
            reqValTel2.IsValid = True
            reqValTel3.IsValid = True
            reqValMtel1.IsValid = True
            reqValMtel2.IsValid = True
            reqValMtel3.IsValid = True
        End If

        ' A group left entirely empty is optional, but a partly filled one keeps its required
        ' errors. Example: tel1 "03" with tel2 and tel3 empty and no mobile number keeps the
        ' errors for tel2 and tel3 while the mobile errors are cleared.
        If tel1.Text = "" And tel2.Text = "" And tel3.Text = "" Then
            '電話番号が未入力の場合、必須項目バリデーションエラーメッセージ抑制
            reqValTel1.IsValid = True
            reqValTel2.IsValid = True
            reqValTel3.IsValid = True
        End If
        If mtel1.Text = "" And mtel2.Text = "" And mtel3.Text = "" Then
            '携帯番号が未入力の場合、必須項目バリデーションエラーメッセージ抑制
            reqValMtel1.IsValid = True
            reqValMtel2.IsValid = True
            reqValMtel3.IsValid = True
        End If

        '生年月日チェック
        If reqValBirthYear.IsValid = True AndAlso reqValBirthMonth.IsValid = True AndAlso reqValBirthDay.IsValid = True Then
            ' Runs only when all three date parts were entered; IsDate rejects impossible dates,
            ' e.g. "2001/2/30".
            If IsDate(birthYear.Text & "/" & birthMonth.Text & "/" & birthDay.Text) = False Then
                'CustomValidatorをヌルで初期化すると、メッセージがおかしくなる。
                cusValBirthDay.IsValid = False
                cusValBirthDay.ErrorMessage = "生年月日が不正です"
            End If
        End If

        '入力値長チェック
        'Validation Summaryの関係上、LabelではなくreqValEmail1をチェックする
        If Trim(email1.Text).Length > 50 Then
            ' The 50-character limit on the e-mail address is reported through reqValEmail1 so
            ' that it appears in the ValidationSummary, with its own message.
            reqValEmail1.IsValid = False
            reqValEmail1.ErrorMessage = "メールアドレスは50文字以内で入力してください"
        Else
            ' ErrorMessage persists across postbacks, so the required-field text must be restored
            ' here; otherwise a later empty address would show the length message.
            reqValEmail1.ErrorMessage = "メールアドレスは必須項目です"
        End If

    End Sub

    ''' <summary>
    ''' CustomValidator ServerValidateイベントハンドラー
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) _
        Handles cusValSeiKanji.ServerValidate, cusValMeiKanji.ServerValidate, cusValZip1.ServerValidate, cusValZip2.ServerValidate, _
                cusValAddress1.ServerValidate, cusValAddress2.ServerValidate, cusValAddress3.ServerValidate, cusValAddress4.ServerValidate, _
                cusValTel1.ServerValidate, cusValTel2.ServerValidate, cusValTel3.ServerValidate, _
                cusValMtel1.ServerValidate, cusValMtel2.ServerValidate, cusValMtel3.ServerValidate
        ' One handler serves all fourteen validators listed above and tells them apart by the
        ' firing validator's ID; args.IsValid stays True unless a branch fails.
        Dim validator As CustomValidator = DirectCast(source, CustomValidator)
        Dim sender As String
        sender = validator.ID

        '文字種チェック
        If sender = cusValSeiKanji.ID Then
            ' Checks run in a fixed order and only the first failure sets the message, so
            ' character-type errors take priority over the length limit.
            If Util.IncludeHarfCharacter(seiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "姓（漢字）に半角文字は使えません"
            ElseIf Util.IncludeZenNumeric(seiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "姓（漢字）に全角数字は使えません"
            ElseIf Util.IncludeZenAlphabet(seiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "姓（漢字）に全角アルファベットは使えません"
            ElseIf Util.IncludeSpecialCharacter(seiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "姓（漢字）に機種依存文字は使えません"
            ElseIf seiKanji.Text.Length > 20 Then
                ' Names may be at most 20 characters, prefecture and city 30, and street and
                ' building 40.
                args.IsValid = False
                validator.ErrorMessage = "姓（漢字）は20文字以内で入力してください"
            End If
        ElseIf sender = cusValMeiKanji.ID Then
            If Util.IncludeHarfCharacter(meiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "名（漢字）に半角文字は使えません"
            ElseIf Util.IncludeZenNumeric(meiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "名（漢字）に全角数字は使えません"
            ElseIf Util.IncludeZenAlphabet(meiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "名（漢字）に全角アルファベットは使えません"
            ElseIf Util.IncludeSpecialCharacter(meiKanji.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "名（漢字）に機種依存文字は使えません"
            ElseIf meiKanji.Text.Length > 20 Then
                args.IsValid = False
                validator.ErrorMessage = "名（漢字）は20文字以内で入力してください"
            End If
        ElseIf sender = cusValZip1.ID Then
            ' Postal codes must be exactly 3 and 4 digits: "12" passes the numeric check but fails
            ' the length check with the second message.
            If Not Util.IsNumeric(zip1.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "郵便番号（前半3桁）は数字で入力してください"
            ElseIf zip1.Text.Length <> 3 Then
                args.IsValid = False
                validator.ErrorMessage = "郵便番号（前半3桁）は3桁の数字で入力してください"
            End If
        ElseIf sender = cusValZip2.ID Then
            If Not Util.IsNumeric(zip2.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "郵便番号（後半4桁）は数字で入力してください"
            ElseIf zip2.Text.Length <> 4 Then
                args.IsValid = False
                validator.ErrorMessage = "郵便番号（後半4桁）は4桁の数字で入力してください"
            End If
        ElseIf sender = cusValAddress1.ID Then
            If Util.IncludeHarfCharacter(address1.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "都道府県に半角文字は使えません"
            ElseIf Util.IncludeSpecialCharacter(address1.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "都道府県に機種依存文字は使えません"
            ElseIf address1.Text.Length > 30 Then
                args.IsValid = False
                validator.ErrorMessage = "都道府県は30文字以内で入力してください"
            End If
        ElseIf sender = cusValAddress2.ID Then
            If Util.IncludeHarfCharacter(address2.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "市区郡に半角文字は使えません"
            ElseIf Util.IncludeSpecialCharacter(address2.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "市区郡に機種依存文字は使えません"
            ElseIf address2.Text.Length > 30 Then
                args.IsValid = False
                validator.ErrorMessage = "市区郡は30文字以内で入力してください"
            End If
        ElseIf sender = cusValAddress3.ID Then
            If Util.IncludeHarfCharacter(address3.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "町名・番地に半角文字は使えません"
            ElseIf Util.IncludeSpecialCharacter(address3.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "町名・番地に機種依存文字は使えません"
            ElseIf address3.Text.Length > 40 Then
                args.IsValid = False
                validator.ErrorMessage = "町名・番地は40文字以内で入力してください"
            End If
        ElseIf sender = cusValAddress4.ID Then
            If Util.IncludeHarfCharacter(address4.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "アパート・マンション名に半角文字は使えません"
            ElseIf Util.IncludeSpecialCharacter(address4.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "アパート・マンション名に機種依存文字は使えません"
            ElseIf address4.Text.Length > 40 Then
                args.IsValid = False
                validator.ErrorMessage = "アパート・マンション名は40文字以内で入力してください"
            End If
        ElseIf sender = cusValTel1.ID Then
            ' Each home-phone part may be up to 10 digits, while mobile parts below must be
            ' exactly 3, 4 and 4 digits.
            If Not Util.IsNumeric(tel1.Text) Then
                '電話番号は10桁対応
                args.IsValid = False
                validator.ErrorMessage = "電話番号（市外局番）は数字で入力してください"
            ElseIf tel1.Text.Length > 10 Then
                args.IsValid = False
                validator.ErrorMessage = "電話番号（市外局番）は10桁以内の数字で入力してください"
            End If
        ElseIf sender = cusValTel2.ID Then
            If Not Util.IsNumeric(tel2.Text) Then
                '電話番号は10桁対応
                args.IsValid = False
                validator.ErrorMessage = "電話番号（局番）は数字で入力してください"
            ElseIf tel2.Text.Length > 10 Then
                args.IsValid = False
                validator.ErrorMessage = "電話番号（局番）は10桁以内の数字で入力してください"
            End If
        ElseIf sender = cusValTel3.ID Then
            If Not Util.IsNumeric(tel3.Text) Then
                '電話番号は10桁対応
                args.IsValid = False
                validator.ErrorMessage = "電話番号（枝番）は数字で入力してください"
            ElseIf tel3.Text.Length > 10 Then
                args.IsValid = False
                validator.ErrorMessage = "電話番号（枝番）は10桁以内の数字で入力してください"
            End If
        ElseIf sender = cusValMtel1.ID Then
            If Not Util.IsNumeric(mtel1.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（前半3桁）は数字で入力してください"
            ElseIf mtel1.Text.Length <> 3 Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（前半3桁）は3桁の数字で入力してください"
            End If
        ElseIf sender = cusValMtel2.ID Then
            If Not Util.IsNumeric(mtel2.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（中央4桁）は数字で入力してください"
            ElseIf mtel2.Text.Length <> 4 Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（中央4桁）は4桁の数字で入力してください"
            End If
        ElseIf sender = cusValMtel3.ID Then
            If Not Util.IsNumeric(mtel3.Text) Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（末尾4桁）は数字で入力してください"
            ElseIf mtel3.Text.Length <> 4 Then
                args.IsValid = False
                validator.ErrorMessage = "携帯番号（末尾4桁）は4桁の数字で入力してください"
            End If
        End If

    End Sub

    ''' <summary>
    ''' 画像認証チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WatermarkValidation()
        ' The code issued when the page was displayed; it is removed from the session when the
        ' attempt limit is reached.
        Dim watermarkNo As String = Session("WaterMarkNo")
        '表示時のウォーターマークが無い場合は認証できない
        If String.IsNullOrEmpty(watermarkNo) Then
            ' Without an issued code no input can match, e.g. after the session has been reset.
            cusValWatermark.IsValid = False
            Exit Sub
        End If
        '画像認証
        If wmnum.Text.Trim <> watermarkNo Then
            '5回間違えたらエラー画面に遷移（画面の再表示で新しいコードを生成する）
            ' Response.Redirect ends the request here, so the code must be removed from the
            ' session before it. A new code is only issued when the page is displayed again.
            If Is5time() Then
                Session.Remove("WaterMarkNo")
                Response.Redirect("WatermarkError.aspx")
            End If
            ' An empty entry has already gone through Is5time above, so it still counts as a wrong
            ' attempt.
            If wmnum.Text.Trim = "" Then
                '未入力時は、必須チェックで検知する。
                cusValWatermark.IsValid = True
            Else
                cusValWatermark.IsValid = False
            End If
        Else
            ' A correct code resets the count of consecutive failures.
            Session(sessionId5time) = 0
            cusValWatermark.IsValid = True
        End If
    End Sub

    ''' <summary>
    ''' 5回連続チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Is5time() As Boolean

        ' A missing counter is treated as 0.
        Dim errorCount As Integer = IIf(Session(sessionId5time) Is Nothing, "0", Session(sessionId5time))

        ' With a limit of 5, wrong attempts 1 to 4 store counts 1 to 4 and return False; on the
        ' fifth, the stored 4 exceeds 3, so the count resets to 0 and True is returned. A limit of
        ' 1 or less returns True on the first wrong attempt.
        If errorCount <= (GetCheckTimes() - 2) Then
            Session(sessionId5time) = errorCount + 1
            Return False
        Else
            Session(sessionId5time) = 0
            Return True
        End If

    End Function

    ''' <summary>
    ''' 許容回数
    ''' </summary>
    ''' <returns></returns>
    Private Function GetCheckTimes() As Integer
        Dim getCheckTime As String
        ' The limit comes from the WatermarkAuthMaxAttempt setting, with 5 used when it is missing
        ' or not numeric, e.g. "3" gives 3.
        getCheckTime = Util.GetAppSetting("WatermarkAuthMaxAttempt")
        If getCheckTime Is vbNullString Then
            GetCheckTimes = 5
        ElseIf Not IsNumeric(getCheckTime) Then
            GetCheckTimes = 5
        Else
            GetCheckTimes = CType(getCheckTime, Integer)
        End If
    End Function

    ''' <summary>
    ''' 自動入力ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub testButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles testButton.Click
        ' Fills every field with sample values that meet the checks above: a 3+4 digit postal
        ' code, a 3-4-4 mobile number and matching e-mail boxes.
        seiKanji.Text = "山田"
        meiKanji.Text = "太郎"
        seiKana.Text = "ヤマダ"
        meiKana.Text = "タロウ"
        birthYear.Text = "1975"
        birthMonth.Text = "05"
        birthDay.Text = "26"
        gender.SelectedValue = "1"
        zip1.Text = "100"
        zip2.Text = "0001"
        address1.Text = "東京都"
        address2.Text = "千代田区"
        address3.Text = "千代田１－２－３"
        address4.Text = "千代田マンション１０１"
        tel1.Text = "03"
        tel2.Text = "0000"
        tel3.Text = "0000"
        mtel1.Text = "090"
        mtel2.Text = "0000"
        mtel3.Text = "0000"
        email1.Text = "test@test.com"
        email2.Text = "test@test.com"
        occupation.SelectedValue = "1"
        ' Copying the current code from the session makes the next click on the next button pass
        ' the image check.
        wmnum.Text = Session("WaterMarkNo")

    End Sub

End Class
