' Shows the edit entries that EditUser stored in session, resolving each role value to its display
' name, and on save writes them through updateUserMst. A successful save clears every EditUser
' session key and redirects to MessageBox.aspx. The back button returns to EditUser, which
' restores the entries from session.
Imports System.Web.UI.WebControls

Public Class EditUserConfirm
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim account As AccountInfo = CType(Session("AccountInfo"), AccountInfo)

        If account Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        If account.roleUserManager = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        ' Without the entries (opened directly, or after a save cleared them) there is nothing to show.
        If Session("EditUserRole") Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If

        operatorId.Text = Util.GetHtmlEncode(Session("EditUserOperatorId"))
        operatorName.Text = Util.GetHtmlEncode(Session("EditUserOperatorName"))

        ' Each stored role value is mapped through Util.GetDataName with the same "4" argument
        ' EditUser uses to fill its role list, and the names are joined with commas, so "1,3"
        ' shows as two names.
        Dim roleBuf As String = ""
        Dim aryStr As String() = Session("EditUserRole").ToString.Split(","c)
        For i As Integer = 0 To aryStr.Length - 1
            roleBuf += Util.GetDataName("4", aryStr(i)) & ","
        Next
        If roleBuf.EndsWith(",") Then
            roleBuf = roleBuf.Substring(0, roleBuf.Length - 1)
        End If
        role.Text = roleBuf

        ' The stored Booleans display as True or False text.
        lock.Text = Session("EditUserLock")
        disabled.Text = Session("EditUserDisabled")

    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles back.Click
        Response.Redirect("EditUser.aspx")
    End Sub

    Protected Sub save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles save.Click
      
        Dim conn As String = Util.GetConnectionString()
        Dim db As New WebFormDBDataContext(conn)

        ' The name list is rebuilt here rather than read from the label, and it is passed
        ' alongside the raw values held in EditUserRole.
        Dim roleBuf As String = ""
        Dim aryStr As String() = Session("EditUserRole").ToString.Split(","c)
        For i As Integer = 0 To aryStr.Length - 1
            roleBuf += Util.GetDataName("4", aryStr(i)) & ","
        Next
        If roleBuf.EndsWith(",") Then
            roleBuf = roleBuf.Substring(0, roleBuf.Length - 1)
        End If

        Try
            db.updateUserMst(Session("EditUserOperatorId"), Session("EditUserOperatorName"), Session("EditUserRole"), roleBuf, Session("EditUserLock"), Session("EditUserDisabled"))
            db.SubmitChanges()
        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try

        ' Clearing the keys makes the confirm page reject later direct visits and stops EditUser
        ' from restoring these entries.
        Session("EditUserOperatorId") = Nothing
        Session("EditUserOperatorName") = Nothing
        Session("EditUserRole") = Nothing
        Session("EditUserLock") = Nothing
        Session("EditUserDisabled") = Nothing

        Response.Redirect("MessageBox.aspx")
    End Sub
End Class
