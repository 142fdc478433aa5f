Imports System.Text.RegularExpressions

Public Class LogTests
    ''' <summary>
    ''' Collects, in page order, the text of each table cell whose whole content matches pattern.
    ''' The pattern goes into the regex unescaped, which works for the callers' digit patterns and
    ''' for letter-and-digit operator IDs.
    ''' </summary>
    Private Shared Function Cells(b As Browser, pattern As String) As String()
        Return Regex.Matches(b.Html, "<td>(" & pattern & ")</td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>
    ''' Builds labels from first down to last: Numbered("s", 55, 36) takes Range(36, 20), which is
    ''' 36 to 55, and reverses it to s55 … s36. first must not be below last.
    ''' </summary>
    Private Shared Function Numbered(prefix As String, first As Integer, last As Integer) As String()
        Return Enumerable.Range(last, first - last + 1).Reverse().Select(Function(i) prefix & i.ToString("00")).ToArray()
    End Function

    <Fact>
    Public Sub UserManagerSearchesLoginLogNewestFirstWithinTheLimitByPage()
        Dim id = Operators.Create("1")
        Using db = Operators.Db()
            ' Writes fifty-five failed login rows, s01 to s55, so a view limit of 50 leaves s01 to
            ' s05 out of every page.
            For i = 1 To 55
                db.insertLoginLog(id, False, "127.0.0.1", "s" & i.ToString("00"))
            Next
        End Using
        Dim b = Operators.LogIn("4")
        b.Open(Browser.Manager & "LoginLog.aspx")
        b.Click("search", "operatorId", id, "viewCount", "50")
        Assert.Equal(Numbered("s", 55, 36), Cells(b, "s\d\d"))
        b.PostBack("ctl00$MainContent$loginLogList", "Page$3")
        ' Page 3 is s15 down to s06. Page 1 took s55 to s36 and page 2 took s35 to s16, and the
        ' limit of 50 ends the list ten rows later.
        Assert.Equal(Numbered("s", 15, 6), Cells(b, "s\d\d"))
        ' Paging posts the whole form again, so a bad start date typed in the meantime is
        ' reported.
        b.PostBack("ctl00$MainContent$loginLogList", "Page$1", "fromDate", "x")
        Assert.Contains("開始日付の形式が不正です", b.Html)
    End Sub

    <Fact>
    Public Sub UserManagerSearchesDownloadLogNewestFirstByPage()
        Dim id = Operators.Create("3")
        Using db = Operators.Db()
            For i = 1 To 21
                db.insertDownloadLog(id, "f" & i.ToString("00"), i, "127.0.0.1", "x")
            Next
        End Using
        Dim b = Operators.LogIn("4")
        b.Open(Browser.Manager & "DownloadLog.aspx")
        b.Click("search", "operatorId", id)
        ' With no view count given, all 21 rows fit the default limit: twenty on page 1, then f01
        ' alone on page 2.
        Assert.Equal(Numbered("f", 21, 2), Cells(b, "f\d\d"))
        b.PostBack("ctl00$MainContent$downloadLogList", "Page$2")
        Assert.Equal({"f01"}, Cells(b, "f\d\d"))
        b.PostBack("ctl00$MainContent$downloadLogList", "Page$1", "toDate", "x")
        Assert.Contains("終了日付の形式が不正です", b.Html)
    End Sub

    <Fact>
    Public Sub LogSearchesBoundTheDaysAndRejectBadInput()
        Dim id = Operators.Create("3")
        Using db = Operators.Db()
            db.insertLoginLog(id, False, "127.0.0.1", "d")
            db.insertDownloadLog(id, "d.csv", 1, "127.0.0.1", "d")
        End Using
        Dim day = Function(n As Integer) DateTime.Today.AddDays(n).ToString("yyyy/MM/dd")
        Dim b = Operators.LogIn("4")
        For Each page In {"LoginLog", "DownloadLog"}
            b.Open(Browser.Manager & page & ".aspx")
            ' Searches this operator over a date range and counts the cells equal to its ID. Both
            ' log rows were written today.
            Dim found = Function(from As String, upTo As String)
                            b.Click("search", "operatorId", id, "fromDate", from, "toDate", upTo)
                            Return Cells(b, id).Length
                        End Function
            ' A range of today to today finds the row, so the end date covers the whole day. From
            ' tomorrow onward, or up to yesterday, finds nothing.
            Assert.Equal(1, found(day(0), day(0)))
            Assert.Equal(0, found(day(1), ""))
            Assert.Equal(0, found("", day(-1)))
            ' All three bad fields are reported together: a 21-letter ID, a date with month 13,
            ' and a non-date.
            b.Click("search", "operatorId", New String("a"c, 21), "fromDate", "2024/13/45", "toDate", "x")
            Assert.Contains("オペレータIDは20文字以内で入力してください", b.Html)
            Assert.Contains("開始日付の形式が不正です", b.Html)
            Assert.Contains("終了日付の形式が不正です", b.Html)
            ' A date with a time is 15 characters, over the 10 that the date boxes allow.
            b.Click("search", "operatorId", id, "fromDate", "2024/01/01 0:00", "toDate", "2024/01/01 0:00")
            Assert.Contains("開始日付は10文字以内で入力してください", b.Html)
            Assert.Contains("終了日付は10文字以内で入力してください", b.Html)
        Next
    End Sub

    <Fact>
    Public Sub PagesSendThoseWithoutTheRoleToMaintenance()
        Dim visitor As New Browser()
        ' Holds roles 1, 2 and 3 but not 4, the role the manager pages need.
        Dim reader = Operators.LogIn("1,2,3")
        For Each page In {"LoginLog", "DownloadLog", "LogManager", "UserManager"}
            For Each b In {visitor, reader}
                b.Open(Browser.Manager & page & ".aspx")
                Assert.EndsWith("/Maintenance.aspx", b.Url)
            Next
        Next
    End Sub
End Class
