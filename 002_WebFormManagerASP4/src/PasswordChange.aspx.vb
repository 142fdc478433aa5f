Imports System.Web.UI.WebControls

Public Class PasswordChange
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The messages are set on the first load only, and postbacks keep using the validators as
        ' they stand.
        If Page.IsPostBack = False Then
            reqValOperatorId.ErrorMessage = "オペレータIDを入力してください"
            reqValOldPassword.ErrorMessage = "現在のパスワードを入力してください"
            reqValNewPassword.ErrorMessage = "新パスワードを入力してください"
            compValPassword.ErrorMessage = "新パスワードおよび新パスワード（確認）が異なります"
        End If

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles back.Click

        'ログイン画面に戻る
        Response.Redirect("Login.aspx")

    End Sub

    Protected Sub next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles [next].Click

        ' Validate runs every validator before any session value is written, including the
        ' server-side custom checks below that query the database.
        Page.Validate()
        If Page.IsValid = False Then Exit Sub

        'セッションにパスワード変更情報を設定
        Session("PasswordChangeOperatorId") = operatorId.Text
        ' Both passwords go into session as typed. The confirm page masks them and hashes only the
        ' new one.
        Session("PasswordChangeOldPassword") = oldPassword.Text
        Session("PasswordChangeNewPassword") = newPassword1.Text

        'パスワード変更確認画面に遷移
        Response.Redirect("PasswordChangeConfirm.aspx")

    End Sub

    ''' <summary>
    ''' One handler serves both custom validators and branches on the ID of the validator that
    ''' fired. args.IsValid stays true unless a branch sets it to False.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cusValOldPassword.ServerValidate, cusValNewPassword.ServerValidate

        Dim val As CustomValidator = CType(source, CustomValidator)

        Select Case val.ID
            Case cusValOldPassword.ID
                'パスワード妥当性チェック
                Dim connectionString As String = Util.GetConnectionString()
                Dim dc As New WebFormDBDataContext(connectionString)
                Dim dbDataModel As New DBModelUserMst()
                dbDataModel.UserMst = _
                   From t In dc.GetTable(Of MstUser)()
                   Where t.OPERATOR_ID = operatorId.Text
                ' The entered old password is hashed the same way as stored passwords, so it can
                ' be compared with ENCRYPTED_PASSWORD.
                Dim encryptedPassword As String = Crypt.EncryptSHA256(oldPassword.Text)

                'アカウントがDBに存在しない場合はエラー
                If dbDataModel.UserMst.Count() = 0 Then
                    args.IsValid = False
                    ' An unknown ID and a wrong password give the same message, so the reply does
                    ' not reveal which one failed.
                    val.ErrorMessage = "オペレータIDまたは現在のパスワードが間違っています"
                ElseIf dbDataModel.UserMst.First().ENCRYPTED_PASSWORD <> encryptedPassword Then
                    'DBのパスワードと入力された旧パスワードが異なる場合はエラー
                    args.IsValid = False
                    val.ErrorMessage = "オペレータIDまたは現在のパスワードが間違っています"
                End If

            Case cusValNewPassword.ID
                'パスワード強度チェック
                If Util.ValidatePassword(newPassword1.Text) = False Then
                    args.IsValid = False
                    val.ErrorMessage = "新パスワードは半角英数字6文字-20文字で入力してください。また、英大文字、英小文字、数字の3種類の文字を含む必要があります"
                End If

        End Select

    End Sub

End Class
