' Target of the access-check redirects in the manager pages; its load handler does nothing.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Public Partial Class Maintenance
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
