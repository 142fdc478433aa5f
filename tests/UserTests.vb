Imports System.Text.RegularExpressions

Public Class UserTests
    ''' <summary>
    ''' Returns the operator IDs from the edit links, in list order.
    ''' </summary>
    Private Shared Function Listed(b As Browser) As String()
        Return Regex.Matches(b.Html, "EditUser\.aspx\?id=(\w+)").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>
    ''' Reads through a fresh context, so rows saved by the pages are seen. Single fails unless
    ''' exactly one row has the ID.
    ''' </summary>
    Private Shared Function Row(id As String) As WebFormManagerASP4.MstUser
        Using db = Operators.Db()
            Return db.MstUser.Single(Function(u) u.OPERATOR_ID = id)
        End Using
    End Function

    Private Shared Function NewId() As String
        ' Builds "n" plus nine hex digits: ten characters, the length the ID checks accept.
        Return "n" & Guid.NewGuid().ToString("N").Substring(0, 9)
    End Function

    ''' <summary>
    ''' Uses a new browser for each login, so no session is carried over.
    ''' </summary>
    Private Shared Function LogInAs(id As String, password As String) As Browser
        Dim b As New Browser(Browser.Manager & "Login.aspx")
        b.Click("login", "operatorId", id, "password", password)
        Return b
    End Function

    <Fact>
    Public Sub ListFindsPagesAndStartsNewOperator()
        Dim b = Operators.LogIn("4")
        ' Creates twenty-one new operators, so the list runs past one page of twenty.
        Dim ids = Enumerable.Range(0, 21).Select(Function(i) Operators.Create("1")).ToArray()
        b.Open(Browser.Manager & "UserManager.aspx")
        b.Click("search", "operatorId", "")
        Dim page1 = Listed(b)
        Assert.Equal(20, page1.Length)
        ' Page 1 is in ordinal ID order, and page 2 continues after page 1's last ID.
        Assert.Equal(page1.OrderBy(Function(s) s, StringComparer.Ordinal), page1)
        b.PostBack("ctl00$MainContent$userList", "Page$2")
        Dim page2 = Listed(b)
        Assert.NotEmpty(page2)
        Assert.True(String.CompareOrdinal(page1.Last(), page2.First()) < 0)

        ' An exact ID lists only that operator, with its password-reset link and its name.
        b.Click("search", "operatorId", ids(3))
        Assert.Equal({ids(3)}, Listed(b))
        Assert.Contains("EditPassword.aspx?id=" & ids(3), b.Html)
        Assert.Contains("試験" & ids(3), b.Html)

        ' Eleven characters is one over the limit: the message shows and no rows are listed.
        b.Click("search", "operatorId", "abcdefghijk")
        Assert.Contains("オペレータIDは10文字以内で入力してください", b.Html)
        Assert.Empty(Listed(b))

        b.Open(Browser.Manager & "NewUser.aspx")
        ' Reaches the confirm page without saving. The lines below check that this entry is not
        ' carried into a new form.
        b.Click("next", "operatorId", NewId(), "operatorName", "名前", "role$0", "1", "password1", "Start123", "password2", "Start123")
        Assert.EndsWith("/NewUserConfirm.aspx", b.Url)
        b.Open(Browser.Manager & "UserManager.aspx")
        b.Click("newUser")
        Assert.EndsWith("/NewUser.aspx", b.Url)
        ' Starting again from the list gives empty boxes and the first role box unchecked.
        Assert.Equal({"", "", Nothing}, {b.Value("operatorId"), b.Value("operatorName"), b.Value("role$0")})
    End Sub

    <Fact>
    Public Sub NewOperatorIsSavedAndChangesInitialPassword()
        Dim b = Operators.LogIn("4")
        Dim id = NewId()
        b.Open(Browser.Manager & "UserManager.aspx")
        b.Click("newUser")
        ' role$0 and role$3 send roles 1 and 4. The confirm page shows their names and eight
        ' asterisks for the eight-character password.
        b.Click("next", "operatorId", id, "operatorName", "新人", "role$0", "1", "role$3", "4", "password1", "Start123", "password2", "Start123")
        Assert.EndsWith("/NewUserConfirm.aspx", b.Url)
        Assert.Equal("閲覧,ユーザー管理", b.Text("role"))
        Assert.Equal("********", b.Text("password"))
        ' Back keeps the ID, the name and the role boxes; the passwords are sent again on the next
        ' step.
        b.Click("back")
        Assert.Equal(id, b.Value("operatorId"))
        Assert.Equal("新人", b.Value("operatorName"))
        Assert.NotNull(b.Value("role$3"))
        Assert.Null(b.Value("role$1"))
        b.Click("next", "password1", "Start123", "password2", "Start123")
        b.Click("save")
        Assert.EndsWith("/MessageBox.aspx", b.Url)

        Dim u = Row(id)
        ' ROLE stores the role numbers and ROLE_TEXT the role names, each joined by commas in box
        ' order.
        Assert.Equal({"新人", "1,4", "閲覧,ユーザー管理"}, {u.OPERATOR_NAME, u.ROLE, u.ROLE_TEXT})
        Assert.Equal(Operators.Hash("Start123"), u.ENCRYPTED_PASSWORD)
        ' A password set here is marked initial, so the new operator has to change it before login
        ' succeeds.
        Assert.True(u.INITIAL_PASSWORD)

        Dim n = LogInAs(id, "Start123")
        Assert.Contains("パスワードが初期化されています", n.Html)
        n.Open(Browser.Manager & "PasswordChange.aspx")
        n.Click("next", "operatorId", id, "oldPassword", "Start123", "newPassword1", "Later456", "newPassword2", "Later456")
        n.Click("save")
        Assert.EndsWith("/Default.aspx", LogInAs(id, "Later456").Url)
    End Sub

    <Fact>
    Public Sub NewOperatorIdMustBeAlphanumericShortAndFree()
        Dim b = Operators.LogIn("4")
        b.Open(Browser.Manager & "NewUser.aspx")
        Dim taken = Operators.Create("1")
        ' Each bad ID keeps the page on NewUser.aspx with its own message: a hyphen, eleven
        ' characters, and an ID already taken.
        For Each c In {({"ab-1", "オペレータIDは半角英数字で入力してください"}),
                       ({"abcdefghijk", "オペレータIDは10文字以内で入力してください"}),
                       ({taken, "オペレータIDはすでにに登録されています"})}
            b.Click("next", "operatorId", c(0), "operatorName", "名前", "role$0", "1", "password1", "Start123", "password2", "Start123")
            Assert.EndsWith("/NewUser.aspx", b.Url)
            Assert.Contains(c(1), b.Html)
        Next
    End Sub

    <Fact>
    Public Sub RoleIsRequiredOnNewAndEdit()
        Dim b = Operators.LogIn("4")
        b.Open(Browser.Manager & "NewUser.aspx")
        b.Click("next", "operatorId", NewId(), "operatorName", "名前", "password1", "Start123", "password2", "Start123")
        Assert.EndsWith("/NewUser.aspx", b.Url)
        Assert.Contains("ロールは1つは選択してください", b.Html)

        Dim id = Operators.Create("2")
        b.Open(Browser.Manager & "EditUser.aspx?id=" & id)
        ' Clearing role$1, the only role (2) this operator has, leaves no role and keeps the edit
        ' page.
        b.Click("next", "role$1", Nothing)
        Assert.EndsWith("/EditUser.aspx?id=" & id, b.Url)
        Assert.Contains("ロールは1つは選択してください", b.Html)
    End Sub

    <Fact>
    Public Sub EditOperatorSavesNewValues()
        Dim b = Operators.LogIn("4")
        Dim id = Operators.Create("1")
        b.Open(Browser.Manager & "EditUser.aspx?id=" & id)
        ' The ID shows as text, not as a box, while the name and role boxes are filled from the
        ' row.
        Assert.Equal(id, b.Text("operatorId"))
        Assert.Equal("試験" & id, b.Value("operatorName"))
        Assert.NotNull(b.Value("role$0"))
        ' Drops role 1, adds roles 2 and 3, and disables the operator; the lock stays off.
        b.Click("next", "operatorName", "変更後", "role$0", Nothing, "role$1", "2", "role$2", "3", "disabled", "on")
        Assert.EndsWith("/EditUserConfirm.aspx", b.Url)
        Assert.Equal({"変更後", "編集,CSVダウンロード", "False", "True"}, {b.Text("operatorName"), b.Text("role"), b.Text("lock"), b.Text("disabled")})
        b.Click("back")
        Assert.Equal("変更後", b.Value("operatorName"))
        Assert.Null(b.Value("role$0"))
        Assert.NotNull(b.Value("disabled"))
        b.Click("next")
        b.Click("save")
        Assert.EndsWith("/MessageBox.aspx", b.Url)
        Dim u = Row(id)
        Assert.Equal({"変更後", "2,3", "編集,CSVダウンロード"}, {u.OPERATOR_NAME, u.ROLE, u.ROLE_TEXT})
        Assert.True(u.DISABLED)
        Assert.Contains("無効化されています", LogInAs(id, Operators.Password).Html)

        b.Open(Browser.Manager & "EditUser.aspx?id=nobody0000")
        Assert.EndsWith("/Maintenance.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub UnlockingLetsLockedOperatorLogIn()
        Dim id = Operators.Create("1")
        ' Five wrong passwords lock the operator.
        For i = 1 To 5
            LogInAs(id, "Wrong1234")
        Next
        Assert.Contains("ロックされています", LogInAs(id, Operators.Password).Html)
        Dim b = Operators.LogIn("4")
        b.Open(Browser.Manager & "EditUser.aspx?id=" & id)
        Assert.NotNull(b.Value("lock"))
        ' Clearing the lock box and saving unlocks the operator.
        b.Click("next", "lock", Nothing)
        b.Click("save")
        Assert.False(Row(id).LOCK)
        ' One further failure does not lock the operator again, and the right password then logs
        ' in.
        LogInAs(id, "Wrong1234")
        Assert.EndsWith("/Default.aspx", LogInAs(id, Operators.Password).Url)
    End Sub

    <Fact>
    Public Sub PasswordResetIsCheckedAndMustBeChanged()
        Dim b = Operators.LogIn("4")
        Dim id = Operators.Create("1")
        b.Open(Browser.Manager & "EditPassword.aspx?id=" & id)
        Assert.Equal(id, b.Text("operatorId"))
        ' "weakpass" has no capitals or digits, so it fails the three-kind rule.
        b.Click("next", "password1", "weakpass", "password2", "weakpass")
        Assert.Contains("英大文字、英小文字、数字の3種類", b.Html)
        b.Click("next", "password1", "Reset789", "password2", "Reset788")
        Assert.Contains("パスワードおよびパスワード（確認）が異なります", b.Html)
        b.Click("next", "password1", "Reset789", "password2", "Reset789")
        ' Eight asterisks stand for the eight-character password.
        Assert.Equal("********", b.Text("password"))
        b.Click("save")
        Assert.EndsWith("/MessageBox.aspx", b.Url)
        Dim u = Row(id)
        Assert.Equal(Operators.Hash("Reset789"), u.ENCRYPTED_PASSWORD)
        ' A reset also marks the password initial, so the next login asks for a change.
        Assert.True(u.INITIAL_PASSWORD)
        Assert.Contains("パスワードが初期化されています", LogInAs(id, "Reset789").Html)
    End Sub
End Class
