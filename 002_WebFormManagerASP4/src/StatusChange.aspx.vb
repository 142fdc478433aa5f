' Shows the status-change entry step for the record whose sequence id is in session, and only
' accounts with write permission may use it. The status list and the comment are filled from
' session, so coming back from the confirm page restores the last entries. Next stores both values
' under the session keys that StatusChangeConfirm.aspx reads.
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class StatusChange
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim accountInfo As AccountInfo = Session("AccountInfo")
        ' Response.Redirect with one argument ends the response, so the role check below is never
        ' reached when no account is in session.
        If accountInfo Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If (Not accountInfo.roleWrite) Then
            Response.Redirect("Maintenance.aspx")
        End If

        If (Not IsPostBack) Then

            Util.AddListItem(status, "3")

            seqId.Text = Session("StatusChangeSeqId")

            ' A stored new status means the user came back from the confirm page; otherwise the
            ' current status is preselected.
            If (Not Session("StatusChangeNewStatus") Is Nothing) Then
                'BACK
                status.SelectedValue = Session("StatusChangeNewStatus")
                comment.Text = Session("StatusChangeComment")
            Else
                status.SelectedValue = Session("StatusChangeOldStatus")
            End If

        End If

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("Detail.aspx")
    End Sub

    Protected Sub next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles [next].Click
        Page.Validate()
        If (Not Page.IsValid) Then
            Exit Sub
        End If

        Session("StatusChangeNewStatus") = status.SelectedValue
        Session("StatusChangeComment") = comment.Text

        Response.Redirect("StatusChangeConfirm.aspx")

    End Sub

    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValComment.ServerValidate
        Dim customValidator As CustomValidator = CType(source, CustomValidator)
        ' The comment is rejected if Util.IncludeSpecialCharacter flags it or if it is longer than
        ' 256 characters, so 256 characters pass and 257 fail.
        If (Util.IncludeSpecialCharacter(comment.Text)) Then
            args.IsValid = False
            customValidator.ErrorMessage = "コメントに機種依存文字は使えません"
        ElseIf (comment.Text.Length > 256) Then
            args.IsValid = False
            customValidator.ErrorMessage = "コメントは256文字以内で入力してください"
        End If
    End Sub

End Class
