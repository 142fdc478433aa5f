''' <summary>
''' The entry site as a visitor uses it: Entry, image code, Confirm, Thankyou and Postal.
''' </summary>
Public Class EntryTests
    Private Const WrongCode As String = "00000"

    ''' <summary>A browser on Entry.aspx with the form filled by the test-input button.</summary>
    Private Shared Function Filled() As Browser
        Dim b As New Browser(Browser.Entry & "Entry.aspx")
        b.Click("testButton")
        Return b
    End Function

    Private Shared Function Summary(b As Browser) As String
        Return b.Text("errorPanel")
    End Function

    <Fact>
    Public Sub FirstDisplayFillsListsLabelAndImageCode()
        Dim b As New Browser(Browser.Entry & "Entry.aspx")
        Assert.Equal("DEV", b.Text("siteLabel"))
        Assert.Contains(">男性</label>", b.Html)
        Assert.Contains(">女性</label>", b.Html)
        Assert.Matches("<option[^>]*value=""1"">会社員</option>", b.Html)
        Assert.Matches("<img[^>]*src=""watermark\.aspx\?a=\d+""", b.Html)
        Assert.Matches("name=""[^""]*testButton"" value=""自動入力""", b.Html)
    End Sub

    <Fact>
    Public Sub WatermarkReturnsJpegOfCode()
        Dim b = Filled()
        Dim code = b.Value("wmnum")
        Assert.Matches("^\d{5}$", code)
        b.Open(Browser.Entry & "watermark.aspx?a=1")
        Assert.Equal("image/jpeg", b.ContentType)
        Assert.Equal({&HFF, &HD8}, b.Body.Take(2).Select(Function(x) CInt(x)).ToArray())
    End Sub

    <Fact>
    Public Sub SubmitReportsEachRuleInSummary()
        Dim b As New Browser(Browser.Entry & "Entry.aspx")
        b.Click("next")
        Dim s = Summary(b)
        For Each m In {"姓（漢字）は必須項目です", "名（カナ）は必須項目です", "生年月日（年）は必須項目です", "性別を選択してください",
                       "郵便番号（前半3桁）は必須項目です", "町名・番地は必須項目です", "メールアドレスは必須項目です",
                       "職業を選択してください", "画像認証コードは必須項目です"}
            Assert.Contains(m, s)
        Next
        Assert.EndsWith("/Entry.aspx", b.Url)

        b = Filled()
        Dim code = b.Value("wmnum")
        b.Click("next", "seiKanji", "Yamada", "meiKanji", "太郎１", "seiKana", "やまだ", "meiKana", New String("タ"c, 21),
                "address1", "東京都①", "address2", "ｶﾞ区", "address3", New String("町"c, 41), "address4", "ＡＢ館",
                "zip1", "1a0", "zip2", "12", "tel1", "03x", "tel2", "12345678901", "mtel1", "0901", "mtel2", "12",
                "email1", "bad@host", "email2", "other@host.jp", "wmnum", WrongCode)
        s = Summary(b)
        For Each m In {"姓（漢字）に半角文字は使えません", "名（漢字）に全角数字は使えません", "姓（カナ）はカタカナで入力してください",
                       "名（カナ）は20文字以内で入力してください", "都道府県に機種依存文字は使えません", "市区郡に半角文字は使えません",
                       "町名・番地は40文字以内で入力してください", "郵便番号（前半3桁）は数字で入力してください",
                       "郵便番号（後半4桁）は4桁の数字で入力してください", "電話番号（市外局番）は数字で入力してください",
                       "電話番号（局番）は10桁以内の数字で入力してください", "携帯番号（前半3桁）は3桁の数字で入力してください",
                       "携帯番号（中央4桁）は4桁の数字で入力してください", "メールアドレスの形式が不正です",
                       "メールアドレスとメールアドレス（確認）が一致していません", "画像認証コードが間違っています"}
            Assert.Contains(m, s)
        Next
        Assert.DoesNotContain("アパート", s)

        b.Click("next", "seiKanji", "山田", "meiKanji", "全角ＡＢ", "email1", New String("a"c, 40) & "@example.jp",
                "email2", New String("a"c, 40) & "@example.jp", "wmnum", code)
        s = Summary(b)
        Assert.Contains("名（漢字）に全角アルファベットは使えません", s)
        Assert.Contains("メールアドレスは50文字以内で入力してください", s)
        Assert.DoesNotContain("姓（漢字）", s)
    End Sub

    <Fact>
    Public Sub PhoneGroupRule()
        Dim b = Filled()
        b.Click("next", "tel1", "", "tel2", "", "tel3", "", "mtel1", "", "mtel2", "", "mtel3", "")
        Dim s = Summary(b)
        Assert.Contains("自宅電話番号か携帯電話番号のどちらかは入力してください", s)
        Assert.DoesNotContain("必須項目", s)

        b.Click("next", "tel1", "03", "mtel1", "", "mtel2", "", "mtel3", "")
        s = Summary(b)
        Assert.Contains("電話番号（局番）は必須項目です", s)
        Assert.Contains("電話番号（枝番）は必須項目です", s)
        Assert.DoesNotContain("携帯", s)
        Assert.DoesNotContain("どちらか", s)

        b.Click("next", "tel1", "", "mtel1", "080", "mtel2", "1111", "mtel3", "2222")
        Assert.EndsWith("/Confirm.aspx", b.Url)
        Assert.Equal("", b.Text("tel"))
        Assert.Equal("080-1111-2222", b.Text("mtel"))
    End Sub

    <Fact>
    Public Sub BirthDateCheck()
        Dim b = Filled()
        b.Click("next", "birthYear", "2001", "birthMonth", "2", "birthDay", "30")
        Assert.Contains("生年月日が不正です", Summary(b))

        b.Click("next", "birthDay", "")
        Assert.Contains("生年月日（日）は必須項目です", Summary(b))
        Assert.DoesNotContain("生年月日が不正です", Summary(b))

        b.Click("next", "birthYear", "2000", "birthMonth", "2", "birthDay", "29")
        Assert.EndsWith("/Confirm.aspx", b.Url)
        Assert.Equal("02", b.Text("birthMonth"))
        Assert.Equal("29", b.Text("birthDay"))
    End Sub

    <Fact>
    Public Sub ImageCodeAttemptLimit()
        Dim b = Filled()
        Dim code = b.Value("wmnum")
        For i = 1 To 4
            b.Click("next", "wmnum", WrongCode)
            Assert.EndsWith("/Entry.aspx", b.Url)
            Assert.Contains("画像認証コードが間違っています", Summary(b))
        Next
        b.Click("next", "wmnum", code, "seiKana", "")
        Assert.DoesNotContain("画像認証", Summary(b))
        For i = 1 To 4
            b.Click("next", "wmnum", WrongCode)
        Next
        Assert.EndsWith("/Entry.aspx", b.Url)
        b.Click("next", "wmnum", WrongCode)
        Assert.EndsWith("/WatermarkError.aspx", b.Url)

        b.Open(Browser.Entry & "Entry.aspx")
        b.Click("testButton")
        Assert.NotEqual(code, b.Value("wmnum"))
        b.Click("next")
        Assert.EndsWith("/Confirm.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub ConfirmShowsTrimmedEntryAndBackRefillsForm()
        Dim b = Filled()
        b.Click("next", "seiKanji", "　佐藤 ", "tel1", " 045", "tel2", "123", "tel3", "4567", "gender", "2", "occupation", "4")
        Assert.EndsWith("/Confirm.aspx", b.Url)
        Assert.Equal("佐藤", b.Text("seiKanji"))
        Assert.Equal("045-123-4567", b.Text("tel"))
        Assert.Equal("090-0000-0000", b.Text("mtel"))
        Assert.Equal("女性", b.Text("gender"))
        Assert.Equal("学生", b.Text("occupation"))
        Assert.Equal("1975年05月26日", b.Text("birthYear") & "年" & b.Text("birthMonth") & "月" & b.Text("birthDay") & "日")

        b.Click("back")
        Assert.EndsWith("/Entry.aspx", b.Url)
        Assert.Equal("佐藤", b.Value("seiKanji"))
        Assert.Equal("123", b.Value("tel2"))
        Assert.Equal("2", b.Value("gender"))
        Assert.Equal("4", b.Value("occupation"))
        Assert.Equal("test@test.com", b.Value("email2"))
        Assert.Equal("", b.Value("wmnum"))
    End Sub

    <Fact>
    Public Sub ConfirmGuard()
        Dim b As New Browser(Browser.Entry & "Confirm.aspx")
        Assert.EndsWith("/Entry.aspx", b.Url)
        b.Click("testButton")
        b.Click("next")
        b.Click("back")
        b.Open(Browser.Entry & "Confirm.aspx")
        Assert.EndsWith("/Entry.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub NextStoresRequestAndThankyouShowsNumber()
        Dim b = Filled()
        b.Click("next", "meiKanji", "試験")
        b.Click("next")
        Assert.EndsWith("/Thankyou.aspx", b.Url)
        Dim no = b.Text("requestNo")
        Assert.Matches("^\d{10}$", no)
        Dim n = CInt(no)
        Using db = Operators.Db()
            Dim r = db.RequestData.Single(Function(x) x.SEQ_ID = n)
            Assert.Equal("試験", r.MEI_KANJI)
            Assert.Equal("19750526", r.BIRTH_DATE)
            Assert.Equal("0000", r.M_TEL3)
            Assert.Equal(1, r.STATUS)
        End Using
        b.Open(Browser.Entry & "Thankyou.aspx")
        Assert.EndsWith("/Entry.aspx", b.Url)
    End Sub

    <Fact>
    Public Sub TestButtonFillsFormAndCode()
        Dim b = Filled()
        Assert.Equal("山田", b.Value("seiKanji"))
        b.Click("next")
        Assert.EndsWith("/Confirm.aspx", b.Url)
        Assert.Equal("山田", b.Text("seiKanji"))
    End Sub

    <Fact>
    Public Sub PostalShowsAddressOfCode()
        Dim b As New Browser(Browser.Entry & "Postal.aspx?id=1000001")
        Assert.Equal({"東京都", "千代田区", "千代田"}, {b.Value("PostalAddress1"), b.Value("PostalAddress2"), b.Value("PostalAddress3")})
        b.Open(Browser.Entry & "Postal.aspx?id=9999999")
        Assert.Equal("", b.Value("PostalAddress1"))
        b.Open(Browser.Entry & "Postal.aspx")
        Assert.Equal("", b.Value("PostalAddress3"))
    End Sub
End Class
