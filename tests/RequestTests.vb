Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The manager's request pages: search, detail, status change and CSV download, on requests written
''' through the entry site's insertRequest.
''' </summary>
Public Class RequestTests
    ''' <summary>
    ''' A counter that Unique appends to each name, so two names made in the same clock tick still
    ''' differ.
    ''' </summary>
    Private Shared Serial As Integer

    ''' <summary>
    ''' Joins the prefix, the clock's ticks modulo ten to the tenth (at most ten digits), and the
    ''' counter. The tick part keeps names apart from rows left by other runs.
    ''' </summary>
    Private Shared Function Unique(prefix As String) As String
        Serial += 1
        Return prefix & (DateTime.Now.Ticks Mod 10000000000L).ToString() & Serial.ToString()
    End Function

    ''' <summary>
    ''' Writes a request through the entry site's own data context, on the same WEBFORM_DB database,
    ''' and returns the number it was given. The fixed values are the ones the detail and CSV tests
    ''' expect.
    ''' </summary>
    Private Shared Function NewRequest(sei As String, Optional mei As String = "花子", Optional meiKana As String = "ハナコ", Optional email As String = "a@example.com",
                                       Optional zip1 As String = "100", Optional zip2 As String = "0001", Optional address3 As String = "1-1", Optional address4 As String = "") As Integer
        ' insertRequest fills this through its ByRef parameter. Value throws if it is still
        ' Nothing.
        Dim id As Integer? = Nothing
        Using db As New WebFormASP4.WebFormDBDataContext(Environment.GetEnvironmentVariable("WEBFORM_DB"))
            db.insertRequest(id, sei, mei, "テスト", meiKana, "19800101", 2, "女性", zip1, zip2, "東京都", "千代田区", address3, address4,
                             "03", "1234", "5678", "090", "1111", "2222", email, 1, "会社員", "127.0.0.1", "sess1")
        End Using
        Return id.Value
    End Function

    ''' <summary>The request numbers listed in the grid, in order.</summary>
    Private Shared Function Listed(b As Browser) As Integer()
        Return Regex.Matches(b.Html, "Detail\.aspx\?id=(\d+)").Cast(Of Match).Select(Function(m) CInt(m.Groups(1).Value)).ToArray()
    End Function

    Private Shared Function Search(b As Browser, ParamArray pairs As String()) As Integer()
        Dim boxes = {"seqId", "seiKanji", "meiKanji", "seiKana", "meiKana", "zip", "email", "fromDate", "toDate"}
        ' Sends each of the nine boxes empty, followed by the caller's pairs, so a filter the
        ' caller does not name is not left over from the last search. viewCount is not among the
        ' boxes and keeps its value.
        b.Click("search", boxes.SelectMany(Function(x) {x, ""}).Concat(pairs).ToArray())
        Return Listed(b)
    End Function

    <Fact>
    Public Sub SearchFindsRequestsByEachFilterNewestFirst()
        Dim sei = Unique("検"), mailB = Unique("b") & "@example.com"
        Dim a = NewRequest(sei)
        ' Gives the second request a later time, so a newest-first list shows b0 before a.
        Thread.Sleep(50)
        Dim b0 = NewRequest(sei, "次郎", "ジロウ", mailB, "150", "0002")
        Dim b = Operators.LogIn("1")
        b.Open(Browser.Manager & "Status.aspx")
        Assert.Equal({b0, a}, Search(b, "seiKanji", sei))
        Assert.Equal({a}, Search(b, "seqId", a.ToString()))
        ' A number that matches no request lists nothing, and the seqId box is still on the page.
        Assert.Empty(Search(b, "seqId", "9999999999"))
        Assert.NotNull(b.Value("seqId"))
        Assert.Equal({b0}, Search(b, "email", mailB))
        Assert.Equal({b0}, Search(b, "seiKanji", sei, "meiKanji", "次郎"))
        Assert.Equal({a}, Search(b, "seiKanji", sei, "seiKana", "テスト", "meiKana", "ハナコ"))
        ' The zip box is matched against both postal parts joined: 150 and 0002 become 1500002.
        Assert.Equal({b0}, Search(b, "seiKanji", sei, "zip", "1500002", "fromDate", DateTime.Today.ToString("yyyy/MM/dd")))
        b.Open(Browser.Manager & "Detail.aspx?id=" & b0)
        Assert.Equal("次郎", b.Text("meiKanji"))
        b.Click("back")
        Assert.EndsWith("/Status.aspx", b.Url)
        Search(b, "seiKanji", sei)
        ' Clear empties the boxes and the grid and resets the view count to 100.
        b.Click("clear")
        Assert.Equal("", b.Value("seiKanji"))
        Assert.Equal("100", b.Value("viewCount"))
        Assert.Empty(Listed(b))
    End Sub

    <Fact>
    Public Sub SearchRefusesBadInputWithEachMessage()
        Dim b = Operators.LogIn("2")
        b.Open(Browser.Manager & "Status.aspx")
        ' Eight bad fields in one search each get their own message, and the grid stays empty.
        Search(b, "seqId", "12a", "seiKanji", New String("長"c, 21), "seiKana", "かな", "meiKana", New String("ア"c, 21),
               "zip", "123456", "email", "mail", "fromDate", "2024/13/01", "toDate", "2024/1/1 0:00")
        For Each message In {"申込番号は数字で入力してください", "姓（漢字）は20文字以内で入力してください", "姓（カナ）はカタカナで入力してください",
                             "名（カナ）は20文字以内で入力してください", "郵便番号は7桁の数字で入力してください", "メールアドレスの形式が不正です",
                             "開始日付の形式が不正です", "終了日付は10文字以内で入力してください"}
            Assert.Contains(message, b.Html)
        Next
        Assert.Empty(Listed(b))
    End Sub

    <Fact>
    Public Sub SearchJoinsPostalCodeAndTakesTheToDateWhole()
        Dim sei = Unique("郵")
        Dim a = NewRequest(sei, zip1:="123", zip2:="4567")
        Dim b = Operators.LogIn("1")
        b.Open(Browser.Manager & "Status.aspx")
        Dim today = DateTime.Today.ToString("yyyy/MM/dd"), yesterday = DateTime.Today.AddDays(-1).ToString("yyyy/MM/dd")
        Assert.Equal({a}, Search(b, "seiKanji", sei, "zip", "1234567"))
        ' Splitting the digits as 123 and 0456 does not match 123 and 4567; only the joined seven
        ' digits count.
        Assert.Empty(Search(b, "seiKanji", sei, "zip", "1230456"))
        ' A to-date of today finds a request written today, so the end date covers the whole day.
        ' Yesterday finds nothing.
        Assert.Equal({a}, Search(b, "seiKanji", sei, "fromDate", today, "toDate", today))
        Assert.Empty(Search(b, "seiKanji", sei, "toDate", yesterday))
    End Sub

    <Fact>
    Public Sub SearchKeepsTheRowLimitAndPages()
        Dim sei = Unique("頁")
        Dim ids = Enumerable.Range(1, 21).Select(Function(i) NewRequest(sei)).ToArray()
        Dim b = Operators.LogIn("1")
        b.Open(Browser.Manager & "Status.aspx")
        ' Twenty-one matches show as twenty on page 1 and one on page 2.
        Assert.Equal(20, Search(b, "seiKanji", sei).Length)
        b.PostBack("ctl00$MainContent$dataList", "Page$2")
        Assert.Single(Listed(b))
        ' Paging posts the form again, so a bad to-date stops it with the message.
        b.PostBack("ctl00$MainContent$dataList", "Page$1", "toDate", "x")
        Assert.Contains("終了日付の形式が不正です", b.Html)
        Assert.Equal(10, Search(b, "seiKanji", sei, "viewCount", "10").Length)
        ' With a view count of 10, only ten of the 21 matches come back and no second page link
        ' appears.
        Assert.DoesNotContain("Page$2", b.Html)
    End Sub

    <Fact>
    Public Sub DetailShowsTheRequestAndItsHistory()
        Dim sei = Unique("詳")
        Dim id = NewRequest(sei, address4:="<ビル>")
        Using db = Operators.Db()
            ' Adds one history row moving the request from status 1 to 2, so the detail shows 処理中
            ' and the comment appears in its list.
            db.insertStatusHistory(id, 1, "受付", 2, "処理中", "電話済み", "tester")
        End Using
        Dim b = Operators.LogIn("1")
        b.Open(Browser.Manager & "Detail.aspx?id=" & id)
        Assert.Equal(id.ToString(), b.Text("seqId"))
        Assert.Equal("処理中", b.Text("status"))
        Assert.Equal(sei, b.Text("seiKanji"))
        Assert.Equal("テスト", b.Text("seiKana"))
        Assert.Equal("19800101", b.Text("birthDate"))
        Assert.Equal("女性", b.Text("gender"))
        Assert.Equal("100-0001", b.Text("zip1") & "-" & b.Text("zip2"))
        ' The angle brackets come back as plain text.
        Assert.Equal("東京都千代田区1-1<ビル>", b.Text("address1") & b.Text("address2") & b.Text("address3") & b.Text("address4"))
        Assert.Equal("03-1234-5678", b.Text("tel"))
        Assert.Equal("090-1111-2222", b.Text("mtel"))
        Assert.Equal("会社員", b.Text("occupation"))
        Assert.Equal("127.0.0.1", b.Text("ipAddress"))
        Assert.Contains("電話済み", b.Text("statusList"))
        ' Only the role-2 operator's page has the status-change button. Open returns the page
        ' HTML, which the next line checks.
        Assert.DoesNotContain("$statusChange""", b.Html)
        Assert.Contains("$statusChange""", Operators.LogIn("2").Open(Browser.Manager & "Detail.aspx?id=" & id))
        ' A number with no request redirects to Maintenance.aspx.
        b.Open(Browser.Manager & "Detail.aspx?id=" & (id + 100000))
        Assert.EndsWith("/Maintenance.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub StatusChangeIsCheckedConfirmedAndSaved()
        Dim id = NewRequest(Unique("変"))
        Dim b = Operators.LogIn("2")
        b.Open(Browser.Manager & "Detail.aspx?id=" & id)
        b.Click("statusChange")
        Assert.EndsWith("/StatusChange.aspx", b.Url)
        ' The form starts on the request's current status, 1.
        Assert.Equal("1", b.Value("status"))
        ' A machine-dependent character is refused, and so is a 257-character comment, one over
        ' the 256 limit.
        b.Click("next", "comment", "㈱です")
        Assert.Contains("コメントに機種依存文字は使えません", b.Html)
        b.Click("next", "comment", New String("あ"c, 257))
        Assert.Contains("コメントは256文字以内で入力してください", b.Html)
        b.Click("next", "status", "3", "comment", "<済>")
        Assert.EndsWith("/StatusChangeConfirm.aspx", b.Url)
        Assert.Equal({"受付", "完了", "<済>"}, {b.Text("oldStatus"), b.Text("newStatus"), b.Text("comment")})
        ' Back returns to the form with status 3 and the comment still filled in. Next and save
        ' then store the change.
        b.Click("back")
        Assert.Equal({"3", "<済>"}, {b.Value("status"), b.Value("comment")})
        b.Click("next")
        b.Click("save")
        Assert.EndsWith("/MessageBox.aspx", b.Url)
        b.Open(Browser.Manager & "Detail.aspx?id=" & id)
        Assert.Equal("完了", b.Text("status"))
        Assert.Contains("<済>", b.Text("statusList"))
    End Sub

    <Fact>
    Public Sub CsvHoldsTheRangeQuotedAndGuardedAndIsLogged()
        Dim sei = Unique("書")
        ' Address parts with a comma and quotes, and one starting with "=", test the CSV quoting
        ' and the formula guard.
        Dim id = NewRequest(sei, address3:="1,""2""", address4:="=1+2")
        Dim op = Operators.Create("3")
        Dim b As New Browser(Browser.Manager & "Login.aspx")
        b.Click("login", "operatorId", op, "password", Operators.Password)
        b.Open(Browser.Manager & "CSVDownload.aspx")
        b.Click("download", "fromDate", "", "toDate", "2024/02/30")
        Assert.Contains("開始日付を入力してください", b.Html)
        Assert.Contains("終了日付の形式が不正です", b.Html)
        Dim today = DateTime.Today.ToString("yyyy/MM/dd")
        b.Click("download", "fromDate", today, "toDate", today)
        ' The file name is CSV_ followed by both dates as yyyyMMdd.
        Dim file = "CSV_" & today.Replace("/", "") & "_" & today.Replace("/", "") & ".csv"
        Assert.Contains("filename=" & file, b.Disposition)
        Dim row = b.Html.Split({vbCrLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith(id & ","))
        ' The comma-and-quote part is wrapped in quotes with each quote doubled, and "=1+2" gains
        ' a leading apostrophe. Postal code and phone numbers are joined with hyphens.
        Assert.StartsWith(id & "," & sei & ",花子,テスト,ハナコ,19800101,女性,100-0001,東京都,千代田区,""1,""""2"""""",'=1+2,03-1234-5678,090-1111-2222,a@example.com,会社員," & today, row)
        b.Open(Browser.Manager & "CSVDownload.aspx")
        b.Click("download", "fromDate", "1990/01/01", "toDate", "1990/01/01")
        ' A range with no requests answers with the text No Data instead of a file.
        Assert.Equal("No Data", b.Html)
        Using db = Operators.Db()
            Dim logs = db.DownloadLog.Where(Function(l) l.OPERATOR_ID = op).ToList()
            ' Both downloads are logged, with a count of 0 for the one that found nothing. op is
            ' new, so no other log rows belong to it.
            Assert.Equal(2, logs.Count)
            Assert.Contains(logs, Function(l) l.DOWNLOAD_FILENAME = file AndAlso l.DOWNLOAD_COUNT >= 1)
            Assert.Contains(logs, Function(l) l.DOWNLOAD_COUNT = 0)
        End Using
    End Sub

    <Fact>
    Public Sub EachPageKeepsOutOperatorsWithoutItsRole()
        Assert.EndsWith("/Maintenance.aspx", New Browser(Browser.Manager & "Status.aspx").Url)
        Dim reader = Operators.LogIn("1")
        ' Role 1 can read requests but cannot change status or download CSV.
        For Each page In {"StatusChange.aspx", "StatusChangeConfirm.aspx", "CSVDownload.aspx"}
            reader.Open(Browser.Manager & page)
            Assert.EndsWith("/Maintenance.aspx", reader.Url)
        Next
        Dim csv = Operators.LogIn("3")
        ' Role 3 can download CSV but cannot search or open requests.
        For Each page In {"Status.aspx", "Detail.aspx?id=1"}
            csv.Open(Browser.Manager & page)
            Assert.EndsWith("/Maintenance.aspx", csv.Url)
        Next
    End Sub
End Class
