' Shows one request record and its status history to a signed-in account, reading the account from
' session state. Page_Load first decides whether to show the status change button and sends
' visitors without an account or without read or write rights to Maintenance.aspx. On the first
' load only, it takes the sequence ID from the query string or from session, loads the matching
' RequestData row and its StatusHistory rows, and fills the labels and list. The two buttons move
' on to Status.aspx or StatusChange.aspx, with session state carrying the ID and statuses between
' pages.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class Detail
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Dim account As AccountInfo = Session("AccountInfo")
        '編集権限があればステータス変更ボタンを表示し、なければ隠す
        If account IsNot Nothing AndAlso account.roleWrite = True Then
            statusChange.Visible = True
        Else
            statusChange.Visible = False
        End If

        '未ログイン状態でここにアクセスしてきたときはログインページへリダイレクト
        If account Is Nothing Then
            ' Redirect with only a URL ends the response, so nothing below runs for an anonymous
            ' visitor.
            Response.Redirect("Maintenance.aspx")
        End If

        '読取権限も編集権限もなければログインページへリダイレクト
        If (account.roleRead Or account.roleWrite) = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        ' Button clicks post back and skip this block, so the labels keep their view state instead
        ' of querying again.
        If Not IsPostBack Then
            'パラメーターが取れない場合はステータス変更画面で保持している値を使う
            Dim id As String = Request.QueryString("id")
            ' A query string ID replaces the one held in session, so a return from
            ' StatusChange.aspx without a parameter still shows the last record opened.
            If id Is Nothing Then
                id = Session("StatusChangeSeqId")
            Else
                Session("StatusChangeSeqId") = id
            End If

            'パラメーターに値がない場合はログイン画面にリダイレクト
            If id Is Nothing Then
                Response.Redirect("Maintenance.aspx")
            End If

            Dim connectionString As String
            Dim webFormDB As WebFormDBDataContext
            Dim dbModelSelected As DBModelRequestData
            Dim dbModelStatusHistory As DBModelStatusHistory
            connectionString = Util.GetConnectionString()
            webFormDB = New WebFormDBDataContext(connectionString)
            dbModelSelected = New DBModelRequestData
            dbModelStatusHistory = New DBModelStatusHistory
            dbModelSelected.RequestData = (From t In webFormDB.GetTable(Of RequestData)() Where t.SEQ_ID = id)

            ' With no matching row, the redirect stops the page before First below would fail on
            ' an empty result.
            If dbModelSelected.RequestData.Count = 0 Then
                'API呼び出し直後もしくは更新の直後にシーケンスIDを検索して取得できなければ異常。ログイン画面へ遷移
                Response.Redirect("Maintenance.aspx")
            End If

            dbModelStatusHistory.StatusHistory = From t In webFormDB.GetTable(Of StatusHistory)() Where t.SEQ_ID = id
            seqId.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.SEQ_ID.ToString())
            status.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.STATUS_TEXT.ToString())
            seiKanji.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.SEI_KANJI.ToString())
            meiKanji.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.MEI_KANJI.ToString())
            seiKana.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.SEI_KANA.ToString())
            meiKana.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.MEI_KANA.ToString())
            birthDate.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.BIRTH_DATE.ToString())
            gender.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.GENDER_TEXT.ToString())
            zip1.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ZIP1.ToString())
            zip2.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ZIP2.ToString())
            address1.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ADDRESS1.ToString())
            address2.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ADDRESS2.ToString())
            address3.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ADDRESS3.ToString())
            address4.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.ADDRESS4.ToString())
            ' The phone number is joined only when its first part is non-empty, e.g. "03", "1234",
            ' "5678" becomes "03-1234-5678". It is encoded after joining.
            If dbModelSelected.RequestData.First.TEL1.ToString() <> "" Then
                tel.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.TEL1.ToString() + "-" + dbModelSelected.RequestData.First.TEL2.ToString() + "-" + dbModelSelected.RequestData.First.TEL3.ToString())
            End If
            If dbModelSelected.RequestData.First.M_TEL1.ToString() <> "" Then
                mtel.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.M_TEL1.ToString() + "-" + dbModelSelected.RequestData.First.M_TEL2.ToString() + "-" + dbModelSelected.RequestData.First.M_TEL3.ToString())
            End If
            email.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.E_MAIL.ToString())
            occupation.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.OCCUPATION_TEXT.ToString())
            ipAddress.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.IP_ADDRESS.ToString())
            sessionId.Text = Server.HtmlEncode(dbModelSelected.RequestData.First.SESSION_ID.ToString())
            ' The raw STATUS value, not its display text, goes into session for the status change
            ' step.
            Session("StatusChangeOldStatus") = dbModelSelected.RequestData.First.STATUS.ToString()
            ' The history query is bound here, which is when its rows are read.
            statusList.DataSource = dbModelStatusHistory.StatusHistory
            statusList.DataBind()
        End If
    End Sub

    Protected Sub back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles back.Click
        Response.Redirect("Status.aspx")
    End Sub

    Protected Sub statusChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles statusChange.Click
        ' Clears any new status and comment left from an earlier change, so they are not carried
        ' into this one.
        Session("StatusChangeNewStatus") = Nothing
        Session("StatusChangeComment") = Nothing
        Response.Redirect("StatusChange.aspx")
    End Sub
End Class
