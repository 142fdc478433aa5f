Imports System.Text.RegularExpressions
Imports WebFormManagerASP4

Public Class LoginTests
    ''' <summary>
    ''' Uses a fresh browser for each attempt, so no try carries a session from an earlier one.
    ''' </summary>
    Private Shared Function TryLogIn(id As String, password As String) As Browser
        Dim b As New Browser(Browser.Manager & "Login.aspx")
        b.Click("login", "operatorId", id, "password", password)
        Return b
    End Function

    ''' <summary>
    ''' Returns the text of each top-level menu link, in page order.
    ''' </summary>
    Private Shared Function Menu(b As Browser) As String()
        Return Regex.Matches(b.Html, "<a class=""level1""[^>]*>([^<]+)</a>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>
    ''' Reads the row through a new data context, so values saved by the pages are seen. Single
    ''' fails unless exactly one row has the ID.
    ''' </summary>
    Private Shared Function User(id As String) As MstUser
        Using db = Operators.Db()
            Return db.MstUser.Single(Function(u) u.OPERATOR_ID = id)
        End Using
    End Function

    <Fact>
    Public Sub OperatorLogsInAndIsGreetedWithTheMenuOfItsRoles()
        ' Roles 1 and 3 add two menu entries after the top one. The greeting uses the name that
        ' Create stores: 試験 followed by the ID.
        Dim id = Operators.Create("1,3")
        Dim b = TryLogIn(id, Operators.Password)
        Assert.EndsWith("/Default.aspx", b.Url)
        Assert.Equal("ようこそ試験" & id & " さん", b.Text("welcome"))
        Assert.Equal({"トップ", "申し込み状況", "CSVダウンロード"}, Menu(b))
        Assert.NotNull(User(id).LAST_LOGIN_DATE)
        Using db = Operators.Db()
            ' The ID is new, so exactly one login log row exists for it, and that row records
            ' success.
            Assert.True(db.LoginLog.Single(Function(l) l.OPERATOR_ID = id).LOGIN_SUCCESSFUL)
        End Using
    End Sub

    <Fact>
    Public Sub UserManagerSeesItsMenuAndLogoutEndsTheSession()
        Dim b = Operators.LogIn("4")
        Assert.Equal({"トップ", "オペレータ管理", "ログ"}, Menu(b))
        b.Open(Browser.Manager & "LogManager.aspx")
        Assert.EndsWith("/LogManager.aspx", b.Url)
        ' Logout posts back with an empty argument. Afterwards the menu shrinks to the top entry
        ' and the log page redirects.
        b.PostBack("ctl00$logout", "")
        Assert.EndsWith("/Default.aspx", b.Url)
        Assert.Equal({"トップ"}, Menu(b))
        b.Open(Browser.Manager & "LogManager.aspx")
        Assert.EndsWith("/Maintenance.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyUnknownAndWrongInputAndLocksAtTheLimit()
        ' With both fields empty, both required-field messages show at once.
        Dim b = TryLogIn("", "")
        Assert.Contains("オペレータIDを入力してください", b.Html)
        Assert.Contains("パスワードを入力してください", b.Html)
        Dim unknown = "u" & Guid.NewGuid().ToString("N")
        Assert.Contains("オペレータIDまたはパスワードが間違っています", TryLogIn(unknown, Operators.Password).Html)
        Using db = Operators.Db()
            ' Even an ID with no operator row gets a failed entry in the login log.
            Assert.False(db.LoginLog.Single(Function(l) l.OPERATOR_ID = unknown).LOGIN_SUCCESSFUL)
        End Using
        Dim id = Operators.Create("1")
        ' Each wrong password raises FAILED_COUNT by one, and only the fifth sets LOCK.
        For i = 1 To 5
            Assert.Contains("オペレータIDまたはパスワードが間違っています", TryLogIn(id, "Wrong1234").Html)
            Assert.Equal(i, User(id).FAILED_COUNT)
            Assert.Equal(i = 5, User(id).LOCK)
        Next
        ' Once the operator is locked, the right password is refused too and the browser stays on
        ' Login.aspx.
        b = TryLogIn(id, Operators.Password)
        Assert.Contains("ご指定のオペレータIDがロックされています", b.Html)
        Assert.EndsWith("/Login.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub LoginRefusesDisabledInitialAndExpiredOperators()
        Dim id = Operators.Create("1")
        Using db = Operators.Db()
            ' After this update, login is refused with the disabled message.
            db.updateUserMst(id, "試験" & id, "1", "1", False, True)
        End Using
        Assert.Contains("ご指定のオペレータIDが無効化されています", TryLogIn(id, Operators.Password).Html)
        ' Create with initial set to True skips updatePassword, so the password stays marked
        ' initial.
        Assert.Contains("パスワードが初期化されています。パスワードを更新してください", TryLogIn(Operators.Create("1", True), Operators.Password).Html)
        id = Operators.Create("1")
        Using db = Operators.Db()
            ' A last password change 91 days back lies past the expiry that login enforces.
            db.MstUser.Single(Function(u) u.OPERATOR_ID = id).LAST_PASSWORD_CHANGE = DateTime.Now.AddDays(-91)
            db.SubmitChanges()
        End Using
        Dim b = TryLogIn(id, Operators.Password)
        Assert.Contains("パスワードの有効期限が過ぎています。パスワードを更新してください", b.Html)
        Assert.EndsWith("/Login.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub NewOperatorChangesItsInitialPasswordThenLogsIn()
        Dim id = Operators.Create("1", True)
        Dim b = TryLogIn(id, Operators.Password)
        Assert.Contains("<a href=""PasswordChange.aspx"">", b.Html)
        b.Open(Browser.Manager & "PasswordChange.aspx")
        b.Click("next", "operatorId", id, "oldPassword", Operators.Password, "newPassword1", "Newpass99", "newPassword2", "Newpass99")
        Assert.EndsWith("/PasswordChangeConfirm.aspx", b.Url)
        ' Both masks are nine asterisks, matching the nine-character old and new passwords; the
        ' new password itself appears nowhere in the page.
        Assert.Equal(New String("*"c, 9), b.Text("oldPassword"))
        Assert.Equal(New String("*"c, 9), b.Text("newPassword"))
        Assert.DoesNotContain("Newpass99", b.Html)
        b.Click("save")
        Assert.EndsWith("/MessageBox.aspx", b.Url)
        Dim u = User(id)
        Assert.False(u.INITIAL_PASSWORD)
        ' The password is stored as Operators.Hash gives it, the Base64 of its SHA-256, and the
        ' change time is set to within a minute of now.
        Assert.Equal(Operators.Hash("Newpass99"), u.ENCRYPTED_PASSWORD)
        Assert.InRange(u.LAST_PASSWORD_CHANGE.Value, DateTime.Now.AddMinutes(-1), DateTime.Now.AddMinutes(1))
        Assert.EndsWith("/Default.aspx", TryLogIn(id, "Newpass99").Url)
    End Sub

    <Fact>
    Public Sub PasswordChangeChecksOperatorPasswordStrengthAndConfirmation()
        Dim b As New Browser(Browser.Manager & "PasswordChange.aspx")
        ' One post draws all three errors: a wrong current password, "abc123" failing the strength
        ' rule despite being six letters and digits, and a confirmation that differs.
        b.Click("next", "operatorId", Operators.Create("1"), "oldPassword", "Wrong1234", "newPassword1", "abc123", "newPassword2", "abc124")
        Assert.EndsWith("/PasswordChange.aspx", b.Url)
        Assert.Contains("オペレータIDまたは現在のパスワードが間違っています", b.Html)
        Assert.Contains("新パスワードは半角英数字6文字-20文字で入力してください。", b.Html)
        Assert.Contains("新パスワードおよび新パスワード（確認）が異なります", b.Html)
        ' An unknown ID gets the same message as a wrong password. An empty confirmation counts as
        ' differing.
        b.Click("next", "operatorId", "nobody", "oldPassword", Operators.Password, "newPassword1", "Newpass99", "newPassword2", "")
        Assert.Contains("オペレータIDまたは現在のパスワードが間違っています", b.Html)
        Assert.Contains("新パスワードおよび新パスワード（確認）が異なります", b.Html)
        Assert.EndsWith("/PasswordChange.aspx", b.Url)
    End Sub
End Class
