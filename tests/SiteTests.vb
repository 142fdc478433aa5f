Imports System.Text.RegularExpressions

Public Class SiteTests
    <Fact>
    Public Sub VisitorSeesLoginLinkAndOnlyTopMenuEntry()
        Dim b As New Browser(Browser.Manager & "Default.aspx")
        Assert.Contains(">ログイン</a>", b.Html)
        Assert.DoesNotContain(">ログアウト</a>", b.Html)
        ' Reads the top-level menu link texts; a visitor who is not logged in sees only the top
        ' entry.
        Dim named = Regex.Matches(b.Html, "<a class=""level1""[^>]*>([^<]+)</a>").Cast(Of Match).Select(Function(m) m.Groups(1).Value)
        Assert.Equal({"トップ"}, named.ToArray())
    End Sub

    <Fact>
    Public Sub VisitorIsSentFromLogManagerToMaintenance()
        ' A browser with no login is sent from the log page to Maintenance.aspx.
        Dim b As New Browser(Browser.Manager & "LogManager.aspx")
        Assert.EndsWith("/Maintenance.aspx", b.Url)
    End Sub
End Class
