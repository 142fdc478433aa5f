Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Pairs with EditPasswordConfirm through two session keys: this page stores the target operator ID
''' and the chosen password, and the confirm page reads both.
''' </summary>
Public Class EditPassword
    Inherits System.Web.UI.Page

    Protected WithEvents errorMessage As Global.System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents operatorId As Global.System.Web.UI.WebControls.Label
    Protected WithEvents password1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents password2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents back As Global.System.Web.UI.WebControls.Button
    Protected WithEvents [next] As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cusValPassword1 As Global.System.Web.UI.WebControls.CustomValidator
    Protected WithEvents compValPassword As Global.System.Web.UI.WebControls.CompareValidator

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session entry holds the logged-in account; Response.Redirect ends the request by
        ' default, so the later steps run only for a signed-in user with the user-manager role.
        Dim account As AccountInfo = Session("AccountInfo")

        '未ログインの場合
        If account Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        'ユーザー管理権限がない場合
        If account.roleUserManager = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        'Postbackでない場合
        If IsPostBack = False Then
            compValPassword.ErrorMessage = "パスワードおよびパスワード（確認）が異なります"

            Dim operatorIdTemp As String

            '初回時
            operatorIdTemp = Request.QueryString("id")
            ' A query-string id means a fresh entry from the user list, so any password left from
            ' an earlier attempt is discarded; without one, as when the confirm page's back button
            ' returns here, the ID saved in session is reused.
            If operatorIdTemp Is Nothing Then
                '遷移前の値を復元
                operatorIdTemp = CStr(Session("EditPasswordOperatorId"))
            Else
                Session("EditPasswordOperatorId") = operatorIdTemp
                Session("EditPasswordPassword") = Nothing
            End If

            'アカウントIDが存在しない場合
            If operatorIdTemp Is Nothing Then
                Response.Redirect("Maintenance.aspx")
            End If

            'DBに接続
            Dim connStr As String = Util.GetConnectionString()
            Dim db As New WebFormDBDataContext(connStr)

            'DBからデータを取得
            Dim dbModel As New DBModelUserMst
            ' The query is deferred, so Count and First below each run it against the database; an
            ' unknown ID gives zero rows and a redirect.
            dbModel.UserMst = _
                From t In db.GetTable(Of MstUser)() _
                Where t.OPERATOR_ID = operatorIdTemp _
                Select t

            'アカウントIDが存在しない場合
            If dbModel.UserMst.Count = 0 Then
                Response.Redirect("Maintenance.aspx")
            End If

            '画面表示
            operatorId.Text = dbModel.UserMst.First.OPERATOR_ID.ToString
        End If
    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("UserManager.aspx")
    End Sub

    ''' <summary>
    ''' Page.Validate runs the compare and custom validators on the server, so mismatched entries or
    ''' a password rejected by Util.ValidatePassword keep the user here with the summary shown.
    ''' </summary>
    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click
        'すべてのコントロールを検証
        Page.Validate()

        'エラーがある場合
        If Page.IsValid = False Then
            Return
        End If

        'パスワードを保存
        Session("EditPasswordPassword") = password1.Text

        Response.Redirect("EditPasswordConfirm.aspx")
    End Sub

    ''' <summary>
    ''' This handler is wired only to cusValPassword1, so the Select matches just that validator;
    ''' args.IsValid keeps its default when the check passes, and the message is set only on
    ''' failure.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValPassword1.ServerValidate
        Dim customValidator As CustomValidator = CType(source, CustomValidator)
        Select Case customValidator.ID
            Case cusValPassword1.ID
                'パスワードを確認
                If Util.ValidatePassword(password1.Text) = False Then
                    args.IsValid = False
                    customValidator.ErrorMessage = "パスワードは半角英数字6文字-20文字で入力してください。また、英大文字、英小文字、数字の3種類の文字を含む必要があります"
                End If
        End Select
    End Sub
End Class
