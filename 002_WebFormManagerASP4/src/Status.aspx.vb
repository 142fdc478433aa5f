' Shows a searchable list of request records to signed-in users who may read or write. Page_Load
' sends everyone else away. The search button validates the inputs, trims the text boxes and calls
' GridViewBind at page 0. GridViewBind builds one LINQ to SQL query over RequestData from
' whichever text boxes are filled and binds the result to the grid. Paging re-runs that query with
' the current box values, while clear empties every input and the grid.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Linq.Expressions
Imports System.Data.Linq

''' <summary>
''' A single shared handler performs all server-side validation, and GridViewBind is the only place
''' the grid gets data, except when clear_Click blanks it.
''' </summary>
Public Class Status
    Inherits System.Web.UI.Page


#Region "Implementation of Event Handler"

    ''' <summary>
    ''' The page is refused when there is no AccountInfo in the session, and also when the account
    ''' has neither roleRead nor roleWrite.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
	    Dim loginInfo As AccountInfo = CType(Session("AccountInfo"), AccountInfo)
		If loginInfo Is Nothing Then
			Response.Redirect("Maintenance.aspx")
		End If
		' When Response.Redirect is called with only a URL, it ends the response, so the role
		' check is reached only with a non-null loginInfo.
		If Not (loginInfo.roleRead Or loginInfo.roleWrite) Then
			Response.Redirect("Maintenance.aspx")
		End If
    End Sub

    ''' <summary>
    ''' Validation runs again before paging, so the grid cannot move to another page while a box
    ''' holds invalid text.
    ''' </summary>
    Private Sub dataList_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles dataList.PageIndexChanging
        Page.Validate()
        If Not Page.IsValid Then Exit Sub
        ' The query is rebuilt from the boxes as they are now, with no cached result, and the grid
        ' shows the page the pager asked for.
        GridViewBind(e.NewPageIndex)
    End Sub

#End Region

#Region "Definition of Method"

    ''' <summary>
    ''' Each filter has the form "box empty Or column matches", so an empty box drops that
    ''' criterion. For example, if only seiKanji is filled, just SEI_KANJI is compared, and all
    ''' other boxes pass every row.
    ''' </summary>
    Private Sub GridViewBind(page As Integer)
        Dim strConnection As String = Util.GetConnectionString
        Dim db As New WebFormDBDataContext(strConnection)

        Dim dbModelRequestData As New DBModelRequestData

        Dim seqIdInt As Long = 0
        ' A box that is empty leaves the value at 0, but its criterion is already satisfied by the
        ' empty-text test, so the 0 is never used as a filter.
        If seqId.Text <> "" Then
            seqIdInt = CLng(seqId.Text)
        End If

        ' MinValue and MaxValue are placeholders in the same way, because an empty date box makes
        ' its condition true whatever these hold.
        Dim fromDateDateTime As Date = Date.MinValue
        If fromDate.Text <> "" Then
            fromDateDateTime = DateTime.Parse(fromDate.Text)
        End If

        Dim toDateDateTime As Date = Date.MaxValue
        If toDate.Text <> "" Then
            ' Adding one day makes the end date inclusive: an entry of day D becomes midnight of
            ' day D+1, so requests at any time on D still match. The test is <, so a request at
            ' exactly that midnight does not.
            toDateDateTime = DateTime.Parse(toDate.Text).AddDays(1)
        End If

        ' Both kanji name filters compare against the text with quotes doubled, so an input O'Neil
        ' is matched against a stored O''Neil. The kana filters use the raw text instead.
        Dim seiKanjiStr As String = ReplaceSingleQuote(seiKanji.Text)
        Dim meiKanjiStr As String = ReplaceSingleQuote(meiKanji.Text)

        ' ZIP1 and ZIP2 are concatenated before the comparison, so the input must be the whole
        ' 7-digit code; for example, "123" plus "4567" matches "1234567". The newest requests come
        ' first, and Take limits the number of rows to the chosen view count before any paging
        ' takes place.
        dbModelRequestData.RequestData = (From t In db.GetTable(Of RequestData)()
                                                     Where (seqId.Text = "" Or (t.SEQ_ID = seqIdInt)) _
                                                           And (seiKanji.Text = "" _
                                                            Or (t.SEI_KANJI = seiKanjiStr) _
                                                           ) _
                                                           And (meiKanji.Text = "" _
                                                            Or (t.MEI_KANJI = meiKanjiStr) _
                                                           ) _
                                                           And (seiKana.Text = "" _
                                                           Or (t.SEI_KANA = seiKana.Text) _
                                                           ) _
                                                           And (meiKana.Text = "" _
                                                           Or (t.MEI_KANA = meiKana.Text) _
                                                           ) _
                                                           And ((zip.Text = "") _
                                                                       Or (t.ZIP1 + t.ZIP2 = zip.Text) _
                                                               ) _
                                                           And ((email.Text = "") _
                                                                       Or (t.E_MAIL = email.Text) _
                                                               ) _
                                                           And ((fromDate.Text = "") _
                                                                       Or (t.REQUEST_DATE >= fromDateDateTime) _
                                                               ) _
                                                           And ((toDate.Text = "") _
                                                                       Or (t.REQUEST_DATE < toDateDateTime) _
                                                               ) _
                                                     Order By t.REQUEST_DATE Descending _
                                                     Select t).Take(CInt(viewCount.SelectedValue))


        ' データバインド
        dataList.PageIndex = page
        ' Paging happens in memory over the capped list. With a view count of 100 and a page size
        ' of 20, there are at most 5 pages.
        dataList.PageSize = CInt(Util.GetAppSetting("PageSizeRequestList"))
        ' ToList runs the query now, while the data context is still in scope, and the grid
        ' receives a finished list.
        dataList.DataSource = dbModelRequestData.RequestData.ToList()

        dataList.DataBind()

    End Sub

#Region "Button Click Event"

    ''' <summary>
    ''' Validators see the untrimmed text because TrimSpace runs after Validate, so leading or
    ''' trailing spaces count toward the length limits.
    ''' </summary>
    Protected Sub search_Click(sender As Object, e As EventArgs) Handles search.Click
        'ページ入力値チェック
        Page.Validate()
        If Not Page.IsValid Then
            Exit Sub
        End If

        ' The trimmed values are written back into the boxes, so the query here and any later
        ' paging use the same values.
        TrimSpace()

        ' A new search always starts at the first page.
        GridViewBind(0)

    End Sub

    ''' <summary>
    ''' This clears only the inputs and the grid; the session and the rest of the page state are not
    ''' touched.
    ''' </summary>
    Protected Sub clear_Click(sender As Object, e As EventArgs) Handles clear.Click

        '全てのコントロールの値をクリア
        seqId.Text = ""
        seiKanji.Text = ""
        meiKanji.Text = ""
        seiKana.Text = ""
        meiKana.Text = ""
        zip.Text = ""
        email.Text = ""
        fromDate.Text = ""
        toDate.Text = ""
        ' "100" must be one of the items in viewCount, because setting SelectedValue to a value
        ' that is not in the list throws.
        viewCount.SelectedValue = "100"

        '一覧もクリア
        dataList.DataSource = Nothing
        ' Binding Nothing leaves the grid with no rows until the next search.
        dataList.DataBind()

    End Sub

#End Region

#Region "Utility"

    ''' <summary>
    ''' Only the nine filter boxes are trimmed, and viewCount is a list selection that has no free
    ''' text.
    ''' </summary>
    Private Sub TrimSpace()
        ' Web コントロールの先頭及び末尾の空白文字を削除する。
        seqId.Text = seqId.Text.Trim
        seiKanji.Text = seiKanji.Text.Trim
        meiKanji.Text = meiKanji.Text.Trim
        seiKana.Text = seiKana.Text.Trim
        meiKana.Text = meiKana.Text.Trim
        zip.Text = zip.Text.Trim
        email.Text = email.Text.Trim
        fromDate.Text = fromDate.Text.Trim
        toDate.Text = toDate.Text.Trim
    End Sub

    ''' <summary>
    ''' DBデータ登録時に「'」は「''」に置換します。
    ''' </summary>
    ''' <param name="str">入力文字</param>
    Private Function ReplaceSingleQuote(str As String)
        ' Every single quote becomes two, so a string with n quotes grows by n characters.
        Return (str.Replace("'", "''"))
    End Function

    ''' <summary>
    ''' CustomValidateコントロールで、一つのメソッドを共有するための処理
    ''' </summary>
    ''' <param name="source">引数1</param>
    ''' <param name="args">引数2</param>
    Private Sub CustomValidate_ServerValidate(source As Object, args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles _
                                    cusValSeqId.ServerValidate, _
                                    cusValSeiKanji.ServerValidate, _
                                    cusValMeiKanji.ServerValidate, _
                                    cusValSeiKana.ServerValidate, _
                                    cusValMeiKana.ServerValidate, _
                                    cusValZip.ServerValidate, _
                                    cusValEMail.ServerValidate, _
                                    cusValFromDate.ServerValidate, _
                                    cusValToDate.ServerValidate

        ' Every validator is wired to this handler, and the ID of the sender decides which box is
        ' checked. args.IsValid starts out true, so a box with no failing rule passes.
        Dim cv As CustomValidator = CType(source, CustomValidator)

        ' Each box is checked only when it is non-empty, so an empty box always passes. The format
        ' rule comes before the length rule, so at most one message is set for each validator.
        Select Case cv.ID
            Case cusValSeqId.ID
                If seqId.Text <> "" Then
                    If Not Util.IsNumeric(seqId.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "申込番号は数字で入力してください"
                    ElseIf seqId.Text.Length > 10 Then
                        args.IsValid = False
                        cv.ErrorMessage = "申込番号は10桁以内で入力してください"
                    End If
                End If
            Case cusValSeiKanji.ID
                If seiKanji.Text <> "" Then
                    If seiKanji.Text.Length > 20 Then
                        args.IsValid = False
                        cv.ErrorMessage = "姓（漢字）は20文字以内で入力してください"
                    End If
                End If
            Case cusValMeiKanji.ID
                If meiKanji.Text <> "" Then
                    If meiKanji.Text.Length > 20 Then
                        args.IsValid = False
                        cv.ErrorMessage = "名（漢字）は20文字以内で入力してください"
                    End If
                End If
            Case cusValSeiKana.ID
                If seiKana.Text <> "" Then
                    If Not Util.IsKatakana(seiKana.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "姓（カナ）はカタカナで入力してください"
                    ElseIf seiKana.Text.Length > 20 Then
                        args.IsValid = False
                        cv.ErrorMessage = "姓（カナ）は20文字以内で入力してください"
                    End If
                End If
            Case cusValMeiKana.ID
                If meiKana.Text <> "" Then
                    If Not Util.IsKatakana(meiKana.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "名（カナ）はカタカナで入力してください"
                    ElseIf meiKana.Text.Length > 20 Then
                        args.IsValid = False
                        cv.ErrorMessage = "名（カナ）は20文字以内で入力してください"
                    End If
                End If
            ' A postal code has to pass the numeric check and then be exactly 7 characters, which
            ' matches the concatenated ZIP1 and ZIP2 compared in GridViewBind.
            Case cusValZip.ID
                If zip.Text <> "" Then
                    If Not Util.IsNumeric(zip.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "郵便番号は数字で入力してください"
                    ElseIf zip.Text.Length <> 7 Then
                        args.IsValid = False
                        cv.ErrorMessage = "郵便番号は7桁の数字で入力してください"
                    End If
                End If
            Case cusValEMail.ID
                If email.Text <> "" Then
                    If Not Util.IsMail(email.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "メールアドレスの形式が不正です"
                    ElseIf email.Text.Length > 50 Then
                        args.IsValid = False
                        cv.ErrorMessage = "メールアドレスは50文字以内で入力してください"
                    End If
                End If
            ' IsDate accepts any text that the current culture can read as a date. The
            ' 10-character limit then allows forms such as yyyy/MM/dd but rejects longer ones that
            ' include a time.
            Case cusValFromDate.ID
                If fromDate.Text <> "" Then
                    If Not IsDate(fromDate.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "開始日付の形式が不正です"
                    ElseIf fromDate.Text.Length > 10 Then
                        args.IsValid = False
                        cv.ErrorMessage = "開始日付は10文字以内で入力してください"
                    End If
                End If
            Case cusValToDate.ID
                If toDate.Text <> "" Then
                    If Not IsDate(toDate.Text) Then
                        args.IsValid = False
                        cv.ErrorMessage = "終了日付の形式が不正です"
                    ElseIf toDate.Text.Length > 10 Then
                        args.IsValid = False
                        cv.ErrorMessage = "終了日付は10文字以内で入力してください"
                    End If
                End If
        End Select

    End Sub


#End Region

#End Region


End Class
