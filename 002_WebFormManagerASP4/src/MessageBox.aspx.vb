' Page class whose load handler is empty, so its code-behind adds no logic of its own.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Public Partial Class MessageBox
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
