' Hooks the ASP.NET application and session lifecycle events; each handler body holds only a
' comment, so start, request, authentication, error and end events run with the framework's
' default behavior.
Imports System.Web.SessionState

Public Class Global_asax
    Inherits System.Web.HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' アプリケーションが起動されたときに発生します

    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' セッションが開始されたときに発生します

    End Sub

    Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' アプリケーションへの各要求の開始時に発生します

    End Sub

    Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' セキュリティが試行されたときに発生します

    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        ' エラーが発生したときに発生します

    End Sub

    ''' <summary>
    ''' ASP.NET raises Session_End only when session state is kept in process.
    ''' </summary>
    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        ' セッションが終了したときに発生します

    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' アプリケーションが終了したときに発生します

    End Sub

    Sub Application_EndRequest(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
End Class
