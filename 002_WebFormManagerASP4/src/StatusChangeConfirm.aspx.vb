' Shows the status change gathered in session for review and, on Save, writes it as a status
' history row. Old and new status codes are turned into display names with Util.GetDataName, and
' the comment is HTML-encoded before display. After a successful save, all four StatusChange
' session keys are cleared and the user is sent to MessageBox.aspx.
Option Explicit On

Public Class StatusChangeConfirm
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim accountInfo As AccountInfo = Session("AccountInfo")
        If accountInfo Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If (Not accountInfo.roleWrite) Then
            Response.Redirect("Maintenance.aspx")
        End If

        If (Not IsPostBack) Then

            seqId.Text = Session("StatusChangeSeqId")
            oldStatus.Text = Util.GetDataName("3", Session("StatusChangeOldStatus"))
            newStatus.Text = Util.GetDataName("3", Session("StatusChangeNewStatus"))
            comment.Text = Util.GetHtmlEncode(Session("StatusChangeComment"))

        End If

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("StatusChange.aspx")
    End Sub

    Protected Sub save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles save.Click

        Dim connectionString As String = Util.GetConnectionString()
        Dim dbContext As New WebFormDBDataContext(connectionString)

        Dim accountInfo As AccountInfo = Session("AccountInfo")
        Try
            ' Both the numeric status codes and their names are stored. CInt throws on a
            ' non-numeric session value, which lands in the Catch below.
            dbContext.insertStatusHistory(CInt(Session("StatusChangeSeqId")), CInt(Session("StatusChangeOldStatus")), Util.GetDataName("3", Session("StatusChangeOldStatus")), CInt(Session("StatusChangeNewStatus")), Util.GetDataName("3", Session("StatusChangeNewStatus")), Session("StatusChangeComment"), accountInfo.operatorId)
            dbContext.SubmitChanges()
        Catch ex As Exception
            ' This redirect ends the response, so the Finally still disposes the context but the
            ' session keys below are left in place.
            Response.Redirect("Maintenance.aspx")
        Finally
            dbContext.Dispose()
        End Try

        Session("StatusChangeSeqId") = Nothing
        Session("StatusChangeOldStatus") = Nothing
        Session("StatusChangeNewStatus") = Nothing
        Session("StatusChangeComment") = Nothing

        Response.Redirect("MessageBox.aspx")

    End Sub

End Class
