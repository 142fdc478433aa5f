''' <summary>
''' Code-behind for the About page, whose load handler does nothing.
''' </summary>
Public Class About
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
