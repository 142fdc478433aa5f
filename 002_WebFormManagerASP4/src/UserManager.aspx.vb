' Lists user master rows in a paged GridView, filtered by an optional operator ID, for accounts
' with the user-manager role. Search and page changes both rebind through GridViewBind, which runs
' the query again each time. New user clears the NewUser session keys before opening NewUser.aspx.
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Linq.SqlClient

Public Class UserManager
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim accountInfo As AccountInfo = Session("AccountInfo")
        If accountInfo Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If (Not accountInfo.roleUserManager) Then
            Response.Redirect("Maintenance.aspx")
        End If
    End Sub

    Private Sub GridViewBind(ByVal page As Integer)

        Dim connectionString As String = Util.GetConnectionString()
        Dim dbContext As New WebFormDBDataContext(connectionString)

        Dim dbModel As New DBModelUserMst()

        '並び順はキーでの昇順。OperatorIdで絞り込む
        dbModel.UserMst = (From t In dbContext.GetTable(Of MstUser)()
                Select t
                Order By t.OPERATOR_ID
                Where operatorId.Text = "" OrElse t.OPERATOR_ID = operatorId.Text)

        'ページング設定
        userList.PageIndex = page
        ' PageIndex is zero-based, so with a page size setting of 20, page 1 shows the 21st to
        ' 40th users.
        userList.PageSize = CType(Util.GetAppSetting("PageSizeUserList"), Integer)
        userList.DataSource = dbModel.UserMst.ToList()
        userList.DataBind()

    End Sub


    Private Sub userList_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles userList.PageIndexChanging
        ' A GridView given a DataSource in code does not rebind on paging by itself, so the query
        ' runs again for the requested page.
        GridViewBind(e.NewPageIndex)
    End Sub

    Protected Sub search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles search.Click
        GridViewBind(0)
    End Sub


    Protected Sub newUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles newUser.Click
        Session("NewUserOperatorId") = Nothing
        Session("NewUserOperatorName") = Nothing
        Session("NewUserRole") = Nothing
        Session("NewUserPassword") = Nothing
        Response.Redirect("NewUser.aspx")
    End Sub

    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cusValOperatorId.ServerValidate
        Dim customValidator As CustomValidator = CType(source, CustomValidator)
        ' IDs up to 10 characters pass, and an 11-character ID is marked invalid.
        If (operatorId.Text.Length > 10) Then
            args.IsValid = False
            customValidator.ErrorMessage = "オペレータIDは10文字以内で入力してください"
        End If
    End Sub

End Class
