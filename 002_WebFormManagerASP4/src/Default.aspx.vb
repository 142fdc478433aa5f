' Code-behind for the default page; its load handler does nothing.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class _Default
	Inherits System.Web.UI.Page

	Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

	End Sub

End Class
