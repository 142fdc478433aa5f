''' <summary>
''' Shows a pending new user held in session for confirmation and, on save, inserts it into the user
''' master table. Page_Load sends the user to the maintenance page when the account is missing,
''' lacks the user-manager right, or there is no pending role. Otherwise it shows the HTML-encoded
''' ID and name, the role names and a masked password. save_Click builds the same role-name string,
''' hashes the password, calls insertUserMst, and then clears the four NewUser session keys before
''' moving to the message page.
''' </summary>
Public Class NewUserConfirm
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim accountInfo As AccountInfo = CType(Session("AccountInfo"), AccountInfo)

        'アカウント情報がない場合は、システムメンテナンス画面に遷移
        If accountInfo Is Nothing Then
            ' Response.Redirect ends the response here, so the role-right check below never runs
            ' against a null account.
            Response.Redirect("Maintenance.aspx")
        End If

        'ログインユーザに権限がない場合は、システムメンテナンス画面に遷移
        If accountInfo.roleUserManager = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        '入力情報がない場合は、システムメンテナンス画面に遷移
        If Session("NewUserRole") Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        operatorId.Text = Util.GetHtmlEncode(CStr(Session("NewUserOperatorId")))
        operatorName.Text = Util.GetHtmlEncode(CStr(Session("NewUserOperatorName")))

        Dim role As String = ""
        ' NewUserRole is a comma-separated key list, and each key becomes a display name. For
        ' example, keys "1,3" build "A,B," and the trim below turns it into "A,B".
        Dim keys As String() = Session("NewUserRole").ToString.Split(","c)

        For i As Integer = 0 To keys.Length - 1 Step 1
            role = role & Util.GetDataName("4", keys(i)) & ","
        Next

        If role.EndsWith(",") Then role = role.Substring(0, role.Length - 1)

        Me.role.Text = role
        ' Only a masked form of the password reaches the page.
        password.Text = Util.GetMaskString(CStr(Session("NewUserPassword")), "*")

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles back.Click

        '入力画面に戻る
        Response.Redirect("NewUser.aspx")

    End Sub

    Protected Sub save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles save.Click

        'トランザクション実行
        Dim connectionString As String = Util.GetConnectionString()
        Dim dc As New WebFormDBDataContext(connectionString)
        Dim role As String = ""
        ' This is the same role-name build as in Page_Load, and both the raw key list and this
        ' name list are passed to the insert.
        Dim keys As String() = Session("NewUserRole").ToString.Split(","c)

        For i As Integer = 0 To keys.Length - 1 Step 1
            role = role & Util.GetDataName("4", keys(i)) & ","
        Next

        If role.EndsWith(",") Then role = role.Substring(0, role.Length - 1)

        Try
            ' The password is stored only as the output of Crypt.EncryptSHA256, not as entered.
            dc.insertUserMst(CStr(Session("NewUserOperatorId")),
                             Crypt.EncryptSHA256(CStr(Session("NewUserPassword"))),
                             CStr(Session("NewUserOperatorName")),
                             CStr(Session("NewUserRole")), role)

            dc.SubmitChanges()

        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try

        ' The keys are cleared only after a successful insert, so reloading this page finds no
        ' NewUserRole and goes to maintenance.
        Session("NewUserOperatorId") = Nothing
        Session("NewUserOperatorName") = Nothing
        Session("NewUserRole") = Nothing
        Session("NewUserPassword") = Nothing

        'メッセージ画面に遷移
        Response.Redirect("MessageBox.aspx")

    End Sub

End Class
