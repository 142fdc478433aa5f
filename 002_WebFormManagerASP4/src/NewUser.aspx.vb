' Lets a user holding the user-manager role enter a new operator's ID, name, roles and password,
' checks them on the server, and passes them to NewUserConfirm.aspx through session keys prefixed
' "NewUser". The same keys are read back on first load, so returning to this page refills the
' form. Field rules are enforced by one shared custom-validator handler that next_Click triggers
' before anything is saved to the session.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class NewUser
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect ends the request by default, so a missing session object never reaches
        ' the role check below.
        Dim AccountInfo As AccountInfo = Session("AccountInfo")
        If AccountInfo Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If Not AccountInfo.roleUserManager Then
            Response.Redirect("Maintenance.aspx")
        End If

        If Not IsPostBack Then
            Me.reqValOperatorId.ErrorMessage = "オペレータIDを入力してください"
            Me.reqValOperatorName.ErrorMessage = "オペレータ名を入力してください"
            Me.compValPassword.ErrorMessage = "パスワードおよびパスワード（確認）が異なります"

            ' The role list is filled before the stored roles are restored, because the restore
            ' loop can only select items that already exist.
            Util.AddListItem(Me.role, "4")
            Me.operatorId.Text = Session("NewUserOperatorId")
            Me.operatorName.Text = Session("NewUserOperatorName")
            If Not Session("NewUserRole") Is Nothing Then
                ' Roles are kept as a comma-joined string of item values, so "1,3" reselects the
                ' items whose values are 1 and 3.
                Dim values As String() = Session("NewUserRole").ToString.Split(","c)
                For Each item As ListItem In role.Items
                    For i As Integer = 0 To values.Length - 1
                        If item.Value = values(i) Then
                            item.Selected = True
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("UserManager.aspx")
    End Sub

    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click
        ' Runs every validator on the page, including the shared custom handler, before any input
        ' is copied into the session.
        Page.Validate()
        If Not Page.IsValid Then
            Return
        End If

        Session("NewUserOperatorId") = operatorId.Text
        Session("NewUserOperatorName") = operatorName.Text
        ' Building "1," then "1,3," and trimming the trailing comma gives "1,3". With nothing
        ' selected it stays empty, though cusValRole has already rejected that case.
        Dim roles As String = ""
        For Each item As ListItem In role.Items
            If item.Selected Then
                roles &= item.Value & ","
            End If
        Next
        If roles.EndsWith(",") Then
            roles = roles.Substring(0, roles.Length - 1)
        End If
        Session("NewUserRole") = roles
        Session("NewUserPassword") = password1.Text
        Response.Redirect("NewUserConfirm.aspx")
    End Sub

    ''' <summary>
    ''' All four custom validators share this handler, which dispatches on the validator's ID. It
    ''' rewrites ErrorMessage on each failure, so one validator can show different messages. Without
    ''' a failure, args.IsValid keeps its default of True.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValOperatorId.ServerValidate, _
                                          cusValOperatorName.ServerValidate, _
                                          cusValRole.ServerValidate, _
                                          cusValPassword1.ServerValidate
        Dim validator As System.Web.UI.WebControls.CustomValidator = source
        Select Case validator.ID
            Case Me.cusValOperatorId.ID
                If Not Util.IsAlphaNumeric(operatorId.Text) Then
                    args.IsValid = False
                    validator.ErrorMessage = "オペレータIDは半角英数字で入力してください"
                    Return
                End If
                ' The length limit is checked only after the character check passes, so each
                ' failure reports a single reason.
                If operatorId.Text.Length > 10 Then
                    args.IsValid = False
                    validator.ErrorMessage = "オペレータIDは10文字以内で入力してください"
                    Return
                End If
                Dim connectionString As String = Util.GetConnectionString()
                Dim db As New WebFormDBDataContext(connectionString)
                Dim dbModel As New DBModelUserMst
                ' The query runs when Count is read, and any existing row with this OPERATOR_ID
                ' rejects the new ID as a duplicate.
                dbModel.UserMst = (From t In db.GetTable(Of MstUser)() Where t.OPERATOR_ID = operatorId.Text)
                If dbModel.UserMst.Count > 0 Then
                    args.IsValid = False
                    validator.ErrorMessage = "オペレータIDはすでにに登録されています"
                End If

            Case Me.cusValOperatorName.ID
                If Util.IncludeSpecialCharacter(operatorName.Text) Then
                    args.IsValid = False
                    validator.ErrorMessage = "オペレータ名に機種依存文字は使えません"
                    Return
                End If

                ' A name over 20 characters fails only after the special-character check has
                ' passed.
                If operatorName.Text.Length > 20 Then
                    args.IsValid = False
                    validator.ErrorMessage = "オペレータ名は20文字以内で入力してください"
                End If

            Case Me.cusValRole.ID
                ' The loop stops at the first selected item, because one selected role is enough
                ' to pass.
                Dim selected As Boolean = False
                For Each item As ListItem In role.Items
                    If item.Selected Then
                        selected = True
                        Exit For
                    End If
                Next
                If Not selected Then
                    args.IsValid = False
                    validator.ErrorMessage = "ロールは1つは選択してください"
                    Return
                End If

            Case Me.cusValPassword1.ID
                ' The rule itself is in Util.ValidatePassword; the message describes it as 6 to 20
                ' half-width alphanumerics that include an uppercase letter, a lowercase letter
                ' and a digit.
                If Not Util.ValidatePassword(password1.Text) Then
                    args.IsValid = False
                    validator.ErrorMessage = "パスワードは半角英数字6文字-20文字で入力してください。また、英大文字、英小文字、数字の3種類の文字を含む必要があります"
                End If
        End Select
    End Sub
End Class
