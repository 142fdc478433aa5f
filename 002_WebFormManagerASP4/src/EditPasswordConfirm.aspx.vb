''' <summary>
''' Shows the operator ID and a masked form of the password that EditPassword staged in session,
''' then on save hashes that password with SHA-256 and writes it through the data context's
''' updatePassword before submitting. Every request needs a logged-in account with the user-manager
''' role. A successful save clears both session keys and moves to the message page, while an
''' exception during the update sends the user to the maintenance page with the keys left in place.
''' </summary>
Public Class EditPasswordConfirm
    Inherits System.Web.UI.Page

    Protected WithEvents operatorId As Global.System.Web.UI.WebControls.Label
    Protected WithEvents password As Global.System.Web.UI.WebControls.Label
    Protected WithEvents back As Global.System.Web.UI.WebControls.Button
    Protected WithEvents save As Global.System.Web.UI.WebControls.Button

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim account As AccountInfo = Session("AccountInfo")

        '未ログインの場合
        If account Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        'ユーザー管理権限がない場合
        If account.roleUserManager = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        '画面表示
        operatorId.Text = Util.GetHtmlEncode(CStr(Session("EditPasswordOperatorId")))
        password.Text = Util.GetMaskString(CStr(Session("EditPasswordPassword")), "*")
    End Sub

    Protected Sub save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles save.Click
        'DBに接続
        Dim connStr As String = Util.GetConnectionString()
        Dim db As New WebFormDBDataContext(connStr)

        'パスワードを暗号化
        Dim cryptPassword As String = Crypt.EncryptSHA256(CStr(Session("EditPasswordPassword")))

        Try
            'パスワードを更新
            db.updatePassword(CStr(Session("EditPasswordOperatorId")), True, cryptPassword)

            'DBへ反映
            db.SubmitChanges()
        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try

        'セッション削除
        Session("EditPasswordOperatorId") = Nothing
        Session("EditPasswordPassword") = Nothing

        Response.Redirect("MessageBox.aspx")
    End Sub

    ''' <summary>
    ''' No id is passed, so EditPassword restores the operator ID from session.
    ''' </summary>
    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("EditPassword.aspx")
    End Sub
End Class
