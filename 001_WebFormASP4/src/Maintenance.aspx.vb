' Clears the user's session on each load, forcing Util's session-cached values to reload.
Imports System.Web.UI

Public Class Maintenance
    Inherits Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションをクリア
        Session.Clear()
    End Sub
End Class
