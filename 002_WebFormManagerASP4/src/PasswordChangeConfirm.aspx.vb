''' <summary>
''' Confirms a password change held in session and writes it to the database. Page_Load shows the
''' HTML-encoded operator ID and both passwords masked. save_Click hashes the new password with
''' Crypt.EncryptSHA256, passes it to updatePassword, then clears the three PasswordChange session
''' keys and moves to the message page. The old password is only displayed here, because it was
''' checked against the database on the previous page.
''' </summary>
Public Class PasswordChangeConfirm
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        operatorId.Text = Util.GetHtmlEncode(CStr(Session("PasswordChangeOperatorId")))
        oldPassword.Text = Util.GetMaskString(CStr(Session("PasswordChangeOldPassword")), "*")
        newPassword.Text = Util.GetMaskString(CStr(Session("PasswordChangeNewPassword")), "*")

    End Sub


    Protected Sub back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles back.Click

        'パスワード変更画面に戻る
        Response.Redirect("PasswordChange.aspx")

    End Sub

    Protected Sub save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles save.Click

        'トランザクション実行
        Dim connectionString As String = Util.GetConnectionString()
        Dim dc As New WebFormDBDataContext(connectionString)

        Try
            '更新実行
            dc.updatePassword(CStr(Session("PasswordChangeOperatorId")),
                              False,
                              Crypt.EncryptSHA256(CStr(Session("PasswordChangeNewPassword"))))
            dc.SubmitChanges()
        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try

        ' This is reached only when the update did not redirect to maintenance, so a failed save
        ' leaves the entered values in session.
        Session("PasswordChangeOperatorId") = Nothing
        Session("PasswordChangeOldPassword") = Nothing
        Session("PasswordChangeNewPassword") = Nothing

        'メッセージ画面に遷移
        Response.Redirect("MessageBox.aspx")

    End Sub

End Class
