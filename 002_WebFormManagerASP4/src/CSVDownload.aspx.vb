' Serves a download of request records in a chosen date range as comma-separated text, and only to
' sessions whose stored account allows CSV download. Page_Load checks that permission and sets the
' required-field messages. The custom validator checks the date format and length. download_Click
' runs validation, queries the RequestData table, builds one line per record through CsvField,
' logs the download and then ends the response. Option Strict Off lets the Session value be
' assigned to an AccountInfo variable without a cast.
Option Strict Off
Imports System.Text
Imports System.Web
Imports System.IO
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Web.UI.WebControls

Partial Class CSVDownload
    Inherits Page


    ''' <summary>
    ''' Runs on every request, postbacks included, so the permission check also guards the download
    ''' button.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim account As AccountInfo = Session("AccountInfo")
        If account Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If account.roleCSVDownload = False Then
            Response.Redirect("Maintenance.aspx")
        End If

        ' The required-field messages are set once, on the first load.
        If (Not IsPostBack) Then
            reqValFromDate.ErrorMessage = "開始日付を入力してください"
            reqValToDate.ErrorMessage = "終了日付を入力してください"
        End If
    End Sub


    Protected Sub download_Click(ByVal sender As Object, ByVal e As EventArgs) Handles download.Click
        ' Validation is forced here because the button's own validation is not relied on; it
        ' covers both the required and the custom date validators.
        Me.Page.Validate()
        If Not Me.Page.IsValid Then
            Exit Sub
        End If
        Dim ConnectionString As String = Util.GetConnectionString()
        Dim db As New WebFormDBDataContext(ConnectionString)
        Dim requestDataModel As New DBModelRequestData()

        Dim fromDateParse As DateTime = DateTime.Parse(fromDate.Text)
        Dim toDateParse As DateTime = DateTime.Parse(toDate.Text)
        ' Makes the end date inclusive: the query keeps times before midnight at the start of the
        ' next day, so every record on the end date is included.
        toDateParse = toDateParse.AddDays(1)
        Try
            requestDataModel.RequestData = From t In db.GetTable(Of RequestData)() Select t Where t.REQUEST_DATE >= fromDateParse AndAlso t.REQUEST_DATE < toDateParse
        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try
        ' The count is kept so it can be written to the download log.
        Dim RequestDataCount As Integer = requestDataModel.RequestData.Count()
        Response.ContentType = "application/octet-stream"
        ' The file name is built from the dates as typed, with slashes removed, and is
        ' URL-encoded; the same name is logged later.
        Response.AddHeader("Content-Disposition", "attachment; filename=" & HttpUtility.UrlEncode("CSV_" & fromDate.Text.Replace("/", "") & "_" & toDate.Text.Replace("/", "") & ".csv"))
        Dim sb As New StringBuilder()

        ' An empty range produces a file whose only content is the text "No Data". No header row
        ' is written in either case.
        If requestDataModel.RequestData.Count() = 0 Then
            sb.Append("No Data")
        Else
            For Each i As RequestData In requestDataModel.RequestData
                sb.Append(i.SEQ_ID & ",")
                sb.Append(CsvField(i.SEI_KANJI & "") & ",")
                sb.Append(CsvField(i.MEI_KANJI & "") & ",")
                sb.Append(CsvField(i.SEI_KANA & "") & ",")
                sb.Append(CsvField(i.MEI_KANA & "") & ",")
                sb.Append(CsvField(i.BIRTH_DATE & "") & ",")
                sb.Append(CsvField(i.GENDER_TEXT & "") & ",")
                ' The two postal-code parts are always joined with a hyphen, so two empty parts
                ' still give "-".
                sb.Append(CsvField(i.ZIP1 & "-" & i.ZIP2) & ",")
                sb.Append(CsvField(i.ADDRESS1 & "") & ",")
                sb.Append(CsvField(i.ADDRESS2 & "") & ",")
                sb.Append(CsvField(i.ADDRESS3 & "") & ",")
                sb.Append(CsvField(i.ADDRESS4 & "") & ",")
                ' A phone number is written only when its first part is non-empty; otherwise the
                ' column is left empty so the column count stays the same.
                If (i.TEL1 <> "") Then
                    sb.Append(CsvField(i.TEL1 & "-" & i.TEL2 & "-" & i.TEL3) & ",")
                Else
                    sb.Append(",")
                End If
                If (i.M_TEL1 <> "") Then
                    sb.Append(CsvField(i.M_TEL1 & "-" & i.M_TEL2 & "-" & i.M_TEL3) & ",")
                Else
                    sb.Append(",")
                End If
                sb.Append(CsvField(i.E_MAIL & "") & ",")
                sb.Append(CsvField(i.OCCUPATION_TEXT & "") & ",")
                ' The last column is not passed through CsvField, and each row ends with CRLF.
                sb.Append(i.REQUEST_DATE.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf)
            Next
        End If

        Dim account As AccountInfo = Session("AccountInfo")
        'ログ書き込み
        Try
            ' Records the operator, file name, row count, client address and session ID.
            db.insertDownloadLog(account.operatorId, HttpUtility.UrlEncode("CSV_" & fromDate.Text.Replace("/", "") & "_" & toDate.Text.Replace("/", "") & ".csv"), RequestDataCount, System.Web.HttpContext.Current.Request.UserHostAddress, Session.SessionID)
        Catch ex As Exception
            Response.Redirect("Maintenance.aspx")
        End Try
        Response.Write(sb.ToString())
        ' Ending the response stops the page markup from being appended after the CSV text.
        Response.End()
    End Sub

    ''' <summary>
    ''' Null or empty input gives "". A leading =, +, -, @, tab or CR gets an apostrophe prefix so
    ''' spreadsheets show the value as text. Any value containing a comma, quote, CR or LF is quoted
    ''' with its inner quotes doubled, so a"b,c becomes "a""b,c".
    ''' </summary>
    Private Shared Function CsvField(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return ""
        End If
        Dim first As Char = value(0)
        If "=+-@".IndexOf(first) >= 0 OrElse first = ControlChars.Tab OrElse first = ControlChars.Cr Then
            value = "'" & value
        End If
        If value.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & value.Replace("""", """""") & """"
        End If
        Return value
    End Function

    ''' <summary>
    ''' Both custom validators share this handler and are told apart by ID. Empty input is left to
    ''' the required validators. The date check runs before the 10-character limit, so only one
    ''' message is shown.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cusValFromDate.ServerValidate, cusValToDate.ServerValidate
        Dim customValidate = CType(source, CustomValidator)
        Select Case customValidate.ID
            Case cusValFromDate.ID '開始日付
                If (fromDate.Text <> "") Then
                    If Not IsDate(fromDate.Text) Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "開始日付の形式が不正です"
                    ElseIf fromDate.Text.Length > 10 Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "開始日付は10文字以内で入力してください"
                    End If
                End If
            Case cusValToDate.ID '終了日付
                If (toDate.Text <> "") Then
                    If Not IsDate(toDate.Text) Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "終了日付の形式が不正です"
                    ElseIf toDate.Text.Length > 10 Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "終了日付は10文字以内で入力してください"
                    End If
                End If
        End Select
    End Sub
End Class
