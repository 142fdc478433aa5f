' Shows either the login or the logout control, greets the signed-in operator, and blanks the text
' of navigation menu items the account's role flags do not allow. All of this depends on the
' AccountInfo object stored in the session. Logging out clears the session, so the next load hides
' the restricted menu items again.
Imports System.Web.UI.WebControls

Public Class Site
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション無しならログインボタン表示
        If Session("AccountInfo") Is Nothing Then
            login.Visible = True
            logout.Visible = False
            welcome.Text = ""
            'まとめて名前を空にする
            Dim status_menu As MenuItem = NavigationMenu.Items(1)
            Dim csv_download_menu As MenuItem = NavigationMenu.Items(2)
            Dim user_manager_menu As MenuItem = NavigationMenu.Items(3)
            Dim log_manager_menu As MenuItem = NavigationMenu.Items(4)

            status_menu.Text = ""
            csv_download_menu.Text = ""
            user_manager_menu.Text = ""
            log_manager_menu.Text = ""

            ' Returning here keeps the cast below from running when the session holds no account.
            Exit Sub
        End If

        login.Visible = False
        logout.Visible = True
        ' The cast throws if the session value is not an AccountInfo.
        Dim account As AccountInfo = CType(Session("AccountInfo"), AccountInfo)
        welcome.Text = "ようこそ" & account.operatorName & " さん"

        'ナビ開放制限
        Dim status As MenuItem = NavigationMenu.Items(1)
        Dim csvDownload As MenuItem = NavigationMenu.Items(2)
        Dim user As MenuItem = NavigationMenu.Items(3)
        Dim logManager As MenuItem = NavigationMenu.Items(4)

        '閲覧・編集権限がなければ申し込み状況を非表示にする
        If (account.roleRead = False And account.roleWrite = False) Then status.Text = ""
        'CSVダウンロード権限がない場合非表示
        If (account.roleCSVDownload = False) Then csvDownload.Text = ""
        'ユーザ管理権限がなければオペレータ管理とログを両方非表示
        If (account.roleUserManager = False) Then
            user.Text = ""
            logManager.Text = ""
        End If
    End Sub

    Private Sub logout_ServerClick(sender As Object, e As EventArgs) Handles logout.ServerClick
        Session.Clear()
        ' Once the session is cleared, the next Page_Load finds no AccountInfo and takes the
        ' logged-out branch.
        Response.Redirect("Default.aspx")
    End Sub

End Class
