Imports System.Web.UI.WebControls

''' <summary>
''' Login page: required-field validators and a custom server validator decide whether the entered
''' operator can sign in, and the click handler then records the login and stores the operator's
''' account details in session state.
''' </summary>
Public Class Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The messages are assigned only on the first request, not on postbacks.
        If Not IsPostBack Then
            '初期処理
            reqValOperatorId.ErrorMessage = "オペレータIDを入力してください"
            reqValPassword.ErrorMessage = "パスワードを入力してください"
        End If
    End Sub

    ''' <summary>
    ''' Page.Validate runs every validator, including cusValLogin, whose ServerValidate handler
    ''' below does the database checks, so past the IsValid test the operator ID is known to exist
    ''' and to pass every check there.
    ''' </summary>
    Protected Sub login_Click(ByVal sender As Object, ByVal e As EventArgs) Handles login.Click
        'ログインのクリックイベント
        Page.Validate()

        'バリデーションチェック
        If Page.IsValid = False Then Exit Sub

        Dim ConnectionString = Util.GetConnectionString()
        Dim db As New WebFormDBDataContext(ConnectionString)
        Dim user As New DBModelUserMst

        'Userの検索の実行（LINQ）
        user.UserMst = From t In db.GetTable(Of MstUser) _
        Where t.OPERATOR_ID = operatorId.Text

        'アクセス制限制御チェック前処理
        Try
            ' Called with success True, failed count 0 and lock False. Response.Redirect(url) ends
            ' the response, so on an exception the session is never set.
            db.executeLogin(operatorId.Text, True, 0, False, System.Web.HttpContext.Current.Request.UserHostAddress, Session.SessionID)
        Catch ex As Exception
            'アクセス制限制御で例外発生時の処理
            Response.Redirect("Maintenance.aspx")
        End Try

        '認証情報（ユーザー名、役割）（Session変数）への登録
        Dim loginAccount As New AccountInfo
        ' First is reached only after validation has confirmed that a row exists for this operator
        ' ID.
        loginAccount.operatorId = user.UserMst.First.OPERATOR_ID
        loginAccount.operatorName = user.UserMst.First.OPERATOR_NAME

        '複数行の役割を分割し、設定を行う
        Dim roleString = user.UserMst.First.ROLE
        ' Splits the comma-separated role codes; for example "1,3" sets roleRead and
        ' roleCSVDownload. Values are not trimmed, so " 3" or any unknown code matches no case and
        ' grants nothing.
        Dim roles() As String = roleString.Split(",")
        For Each role As String In roles
            Select Case role
                Case "1"
                    loginAccount.roleRead = True
                Case "2"
                    loginAccount.roleWrite = True
                Case "3"
                    loginAccount.roleCSVDownload = True
                Case "4"
                    loginAccount.roleUserManager = True
            End Select
        Next

        '認証情報をSession変数へ設定
        Session("AccountInfo") = loginAccount

        'ログインに成功した場合、ポータルページへ遷移
        Response.Redirect("Default.aspx")
    End Sub

    ''' <summary>
    ''' Checks are tried in order and the first match sets the error, so a locked account is
    ''' reported before a wrong password, and an initial-password flag before expiry.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValLogin.ServerValidate
        '処理ステージを判定
        Dim validateStage As Integer
        ' Stage 0 skips the database lookup when either field is empty; the required-field
        ' validators report that case.
        If operatorId.Text = "" OrElse password.Text = "" Then
            validateStage = 0
        Else
            validateStage = 1
        End If

        'カスタムバリデータ変数の取得
        Dim CustomValidator As CustomValidator = _
         CType(source, CustomValidator)

        'ログイン可否判定処理
        If validateStage Then
            Dim ConnectionString = Util.GetConnectionString()
            Dim db As New WebFormDBDataContext(ConnectionString)
            Dim user As New DBModelUserMst

            'Userの検索の実行（LINQ）
            user.UserMst = From t In db.GetTable(Of MstUser) _
            Where t.OPERATOR_ID = operatorId.Text

            'パスワードの暗号化
            Dim loginPassword As String = Crypt.EncryptSHA256(password.Text)


            ' ユーザーが存在しない場合
            If user.UserMst.Count = 0 Then
                'エラーメッセージの設定
                args.IsValid = False
                ' The same message as for a wrong password, so the reply does not show whether the
                ' ID exists.
                CustomValidator.ErrorMessage = "オペレータIDまたはパスワードが間違っています"

                '失敗ログの生成
                Try
                    ' Records a failed attempt under the typed operator ID.
                    db.insertLoginLog(operatorId.Text, False, System.Web.HttpContext.Current.Request.UserHostAddress, Session.SessionID)
                Catch ex As Exception
                    'ログイン失敗ログの生成で例外発生
                    Response.Redirect("Maintenance.aspx")
                End Try

                'ユーザーがロックされている場合
            ElseIf user.UserMst.First.LOCK = True Then
                'エラーメッセージの設定
                args.IsValid = False
                CustomValidator.ErrorMessage = "ご指定のオペレータIDがロックされています"

                'ユーザーが無効の場合
            ElseIf user.UserMst.First.DISABLED = True Then
                'エラーメッセージの設定
                args.IsValid = False
                CustomValidator.ErrorMessage = "ご指定のオペレータIDが無効化されています"

                ' パスワードが異なる場合
            ElseIf user.UserMst.First.ENCRYPTED_PASSWORD <> loginPassword Then
                'エラーメッセージの設定
                args.IsValid = False
                CustomValidator.ErrorMessage = "オペレータIDまたはパスワードが間違っています"

                'カウントUPした値
                Dim failedCount As Integer = user.UserMst.First.FAILED_COUNT
                ' Adds the current failure to the stored count before the lock check.
                failedCount += 1

                ' ログイン失敗回数が上限に達した場合はtrueを設定する
                Dim isLock = False
                ' With PasswordFailedCount set to 5, a stored count of 4 becomes 5, and 5 >= 5
                ' sets isLock.
                If failedCount >= CInt(Util.GetAppSetting("PasswordFailedCount")) Then
                    isLock = True
                End If

                'アクセス制限制御チェック後処理
                Try
                    ' Passes the new count and lock flag along with the client address and session
                    ' ID.
                    db.executeLogin(operatorId.Text, False, failedCount, isLock, System.Web.HttpContext.Current.Request.UserHostAddress, Session.SessionID)
                Catch ex As Exception
                    'アクセス制限制御で例外発生時の処理
                    Response.Redirect("Maintenance.aspx")
                End Try

                ' 初期パスワードフラグが立っている場合
            ElseIf user.UserMst.First.INITIAL_PASSWORD Then
                'エラーメッセージの設定
                args.IsValid = False
                ' Reached only after a correct password, so an operator with a wrong password
                ' never sees this message.
                CustomValidator.ErrorMessage = "パスワードが初期化されています。パスワードを更新してください"

                ' パスワード有効期限が過ぎている場合 
            ElseIf user.UserMst.First.LAST_PASSWORD_CHANGE.Value.AddDays(CInt(Util.GetAppSetting("PasswordExpirationDay"))) < System.DateTime.Now Then
                'エラーメッセージの設定
                args.IsValid = False
                ' The password expires once LAST_PASSWORD_CHANGE plus PasswordExpirationDay days
                ' is earlier than now; for example, a change on day 0 with 90 days fails from day
                ' 90 onward.
                CustomValidator.ErrorMessage = "パスワードの有効期限が過ぎています。パスワードを更新してください"

            End If

        End If
    End Sub

End Class
