' Lets a user manager edit one operator's name, roles, lock flag and disabled flag, then passes
' the entries to EditUserConfirm.aspx through session keys. On first load it takes the operator ID
' from the query string, or from the session when coming back from the confirm page. It then reads
' that operator's row and fills the controls, and session entries left by an earlier visit
' override the database values. The next button validates the input, stores the entries in session
' and redirects, and the confirm page saves them and clears the keys.
Imports System.Web.UI.WebControls

Public Class EditUser
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim account As AccountInfo = CType(Session("AccountInfo"), AccountInfo)

        ' Callers with no account in session, or without the user manager role, are sent away;
        ' Redirect ends the request, so nothing below runs for them.
        If account Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        If account.roleUserManager = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        ' Only the first GET fills the controls; on postbacks they keep the posted values, which
        ' reloading here would overwrite.
        If IsPostBack = False Then

            reqValOperatorName.ErrorMessage = "オペレータ名を入力してください"

            'クエリストリングからオペレータID取得
            Dim editUserOperatorId As String = Request.QueryString("id")
            ' No id in the URL means a return from the confirm page, which redirects back without
            ' one; a new id instead drops any entries saved for the previous operator so they are
            ' not restored onto this one.
            If editUserOperatorId Is Nothing Then
                editUserOperatorId = Session("EditUserOperatorId")
            Else
                Session("EditUserOperatorId") = editUserOperatorId
                Session("EditUserOperatorName") = Nothing
                Session("EditUserRole") = Nothing
                Session("EditUserLock") = Nothing
                Session("EditUserDisabled") = Nothing
            End If

            If editUserOperatorId Is Nothing Then
                Response.Redirect("Maintenance.aspx")
            End If

            'ロールのチェックボックスリストにデータセット  
            Util.AddListItem(role, "4")

            'ユーザー情報取得              
            Dim conn As String = Util.GetConnectionString()
            Dim db As New WebFormDBDataContext(conn)

            Dim dbModelUserMst As New DBModelUserMst

            dbModelUserMst.UserMst = From t In db.GetTable(Of MstUser)() _
                                     Where t.OPERATOR_ID = editUserOperatorId

            If dbModelUserMst.UserMst.Count() = 0 Then
                Response.Redirect("Maintenance.aspx")
            End If

            operatorId.Text = dbModelUserMst.UserMst.First.OPERATOR_ID.ToString
            operatorName.Text = dbModelUserMst.UserMst.First.OPERATOR_NAME.ToString

            'ロールはカンマ区切りを分解し対応するリストアイテムを選択
            Dim userRole As String = dbModelUserMst.UserMst.First.ROLE.ToString
            ' ROLE holds comma-joined item values, so "1,3" selects the items whose values are "1"
            ' and "3"; values with no matching item are ignored.
            Dim aryUserRole As String() = userRole.Split(","c)
            For Each item As ListItem In role.Items
                For i As Integer = 0 To aryUserRole.Length - 1
                    If item.Value = aryUserRole(i) Then
                        item.Selected = True
                    End If
                Next
            Next

            lock.Checked = dbModelUserMst.UserMst.First.LOCK
            disabled.Checked = dbModelUserMst.UserMst.First.DISABLED

            '編集確認画面から戻った場合に入力情報をセット
            If Session("EditUserOperatorName") Is Nothing = False Then
                operatorId.Text = Session("EditUserOperatorId")
                operatorName.Text = Session("EditUserOperatorName")

                Dim stUserRole As String = Session("EditUserRole")
                Dim aryUserRoleBack As String() = stUserRole.Split(","c)

                For Each item As ListItem In role.Items
                    ' Clearing the database selection first leaves checked only the roles chosen
                    ' before leaving.
                    item.Selected = False
                    For i As Integer = 0 To aryUserRoleBack.Length - 1
                        If item.Value = aryUserRoleBack(i) Then
                            item.Selected = True
                        End If
                    Next
                Next

                lock.Checked = Session("EditUserLock")
                disabled.Checked = Session("EditUserDisabled")
            End If
        End If

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("UserManager.aspx")
    End Sub

    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click

        Page.Validate()
        If Page.IsValid = False Then
            Exit Sub
        End If

        Session("EditUserOperatorName") = operatorName.Text

        ' Builds the same comma list the load step parses: items "1" and "3" selected give "1,3,"
        ' and the trailing comma is cut to give "1,3"; validation already required one role, so
        ' the list is not empty here.
        Dim strRoleBuf As String = ""
        Dim li As ListItem
        For Each li In role.Items
            If li.Selected Then
                strRoleBuf += li.Value & ","
            End If
        Next
        If strRoleBuf.EndsWith(",") Then
            strRoleBuf = strRoleBuf.Substring(0, strRoleBuf.Length - 1)
        End If

        Session("EditUserRole") = strRoleBuf
        Session("EditUserLock") = lock.Checked
        Session("EditUserDisabled") = disabled.Checked

        Response.Redirect("EditUserConfirm.aspx")
    End Sub

    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValOperatorName.ServerValidate, cusValRole.ServerValidate

        ' One handler serves both custom validators and branches on the sender's ID; it only ever
        ' sets args.IsValid to False, so the input stays valid otherwise.
        Dim cus As CustomValidator = CType(source, CustomValidator)
     
        Select Case cus.ID
            Case cusValOperatorName.ID
                ' Special characters are checked before length, so a name with both problems
                ' reports only the special-character message.
                If Util.IncludeSpecialCharacter(operatorName.Text) Then
                    args.IsValid = False
                    cus.ErrorMessage = "オペレータ名に機種依存文字は使えません"
                ElseIf operatorName.Text.Length > 20 Then
                    args.IsValid = False
                    cus.ErrorMessage = "オペレータ名は20文字以内で入力してください"
                End If
            Case cusValRole.ID
                Dim blnRoleSelect As Boolean = False
                Dim li As ListItem
                For Each li In role.Items
                    If li.Selected Then
                        blnRoleSelect = True
                        Exit For
                    End If
                Next
                If blnRoleSelect = False Then
                    args.IsValid = False
                    cus.ErrorMessage = "ロールは1つは選択してください"
                End If
        End Select

    End Sub

End Class
