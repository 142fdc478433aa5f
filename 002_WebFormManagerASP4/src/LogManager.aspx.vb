' Sends the request to Maintenance.aspx unless the session holds an AccountInfo with the
' user-manager role.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Public Partial Class LogManager
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim info As AccountInfo = Session("AccountInfo")
        If info Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        ' Redirect with one argument ends the response, so this role check never runs with a null
        ' info.
        If Not info.roleUserManager Then
            Response.Redirect("Maintenance.aspx")
        End If
    End Sub

End Class
