' Lets an account holding the user-manager role search the download log and see it in a paged
' grid; the same class is also the LINQ to SQL row type mapped to dbo.DownloadLog. Page_Load turns
' away visitors who lack that account or role. The search button and grid paging both run the
' custom validators first, then call GridViewBind. GridViewBind builds the operator, date-range
' and count filters from the text boxes and reads rows back through the mapped properties. The
' validators must pass first, because GridViewBind parses the date boxes without checking them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient

Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' The query in GridViewBind creates instances of this page class, one per table row, filled
''' through the Column-mapped properties below.
''' </summary>
<Table(Name:="dbo.DownloadLog")> _
Public Class DownloadLog
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The backing fields are named by Storage in each Column attribute, so LINQ to SQL writes them
    ''' directly rather than calling the setters.
    ''' </summary>
    Private _OPERATOR_ID As String

    Private _DOWNLOAD_FILENAME As String

    Private _DOWNLOAD_COUNT As Integer

    Private _DOWNLOAD_DATE As Date

    Private _IP_ADDRESS As String

    Private _SESSION_ID As String

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currentAccount As AccountInfo = Session("AccountInfo")
        ' Redirect with only a URL ends the request, so the role check below only runs when a
        ' session account exists.
        If currentAccount Is Nothing Then Response.Redirect("Maintenance.aspx")

        ' ユーザー管理者権限を持っていない場合は、メンテナンスページにリダイレクトする
        If currentAccount.roleUserManager = False Then Response.Redirect("Maintenance.aspx")
    End Sub

    '
    ' 検索ボタンクリック時の処理を行う
    '
    Protected Sub search_Click(sender As Object, e As EventArgs) Handles search.Click
        ' 入力チェック実行
        Page.Validate()
        ' IsValid is False when any validator failed, including the three custom ones handled in
        ' CustomValidate_ServerValidate.
        If Page.IsValid = False Then
            Exit Sub
        End If

        ' A new search always shows the first page of results.
        GridViewBind(0)
    End Sub

    '
    ' グリッドビューにバインドする
    ' @param pageIndex データレコードのページNO
    '
    Private Sub GridViewBind(ByVal pageIndex As Integer)
        Dim connectionString = Util.GetConnectionString
        Dim db = New WebFormDBDataContext(connectionString)

        Dim dbModel As DBModelDownloadLog = New DBModelDownloadLog

        '
        ' ログリストを取得する
        '
        Dim fromDateParsed = Date.MinValue
        ' The Where clause tests the empty box before it compares dates, so MinValue only fills
        ' the variable and never narrows the result.
        If fromDate.Text <> "" Then
            fromDateParsed = Date.Parse(fromDate.Text)
        End If
        Dim toDateParsed = Date.MaxValue
        If toDate.Text <> "" Then
            ' One day is added so that the end date is inclusive: an end date of day D gives
            ' midnight of D+1, and the strict less-than keeps every time on day D.
            toDateParsed = Date.Parse(toDate.Text).AddDays(1)
        End If
        ' Newest first; the operator filter is a substring match; Take caps the whole result at
        ' the count chosen in viewCount, and paging happens inside that capped set.
        dbModel.DownloadLog = (From t In db.GetTable(Of DownloadLog)()
                        Order By t.DOWNLOAD_DATE Descending
                        Where (operatorId.Text = "" _
                            OrElse t.OPERATOR_ID.Contains(operatorId.Text)) _
                            AndAlso (fromDate.Text = "" OrElse t.DOWNLOAD_DATE >= fromDateParsed) _
                            AndAlso (toDate.Text = "" OrElse t.DOWNLOAD_DATE < toDateParsed)).Take(CInt(viewCount.SelectedValue))

        downloadLogList.PageIndex = pageIndex
        downloadLogList.PageSize = CInt(Util.GetAppSetting("PageSizeDownloadLogList"))
        ' ToList runs the query once, and the grid then pages over those rows in memory.
        downloadLogList.DataSource = dbModel.DownloadLog.ToList()
        downloadLogList.DataBind()
    End Sub

    '
    ' カスタムバリデーターのイベント処理を行う
    '
    Private Sub CustomValidate_ServerValidate(source As Object, args As ServerValidateEventArgs) _
        Handles cusValOperatorId.ServerValidate, cusValFromDate.ServerValidate, cusValToDate.ServerValidate

        ' One handler serves all three validators, so the branch is chosen by the ID of the
        ' validator that raised the event.
        Dim customValidator As CustomValidator = CType(source, CustomValidator)
        Select Case customValidator.ID
            Case cusValOperatorId.ID
                ' オペレータIDの整合性チェックを行う
                If operatorId.Text <> "" Then
                    ' オペレータIDが20文字を超えている場合はエラーにする
                    If operatorId.Text.Length > 20 Then
                        args.IsValid = False
                        ' The message is set here at run time, so the text shown names the check
                        ' that failed.
                        customValidator.ErrorMessage = "オペレータIDは20文字以内で入力してください"
                        Exit Sub
                    End If
                End If

            Case cusValFromDate.ID
                ' 開始日付の整合性チェックを行う
                If fromDate.Text <> "" Then
                    ' The format check comes first, so unparsable text gets the format message;
                    ' the length check then rejects parsable text longer than 10 characters, such
                    ' as a date with a time part.
                    If IsDate(fromDate.Text) = False Then
                        args.IsValid = False
                        customValidator.ErrorMessage = "開始日付の形式が不正です"
                        Exit Sub
                    End If
                    If fromDate.Text.Length > 10 Then
                        args.IsValid = False
                        customValidator.ErrorMessage = "開始日付は10文字以内で入力してください"
                        Exit Sub
                    End If
                End If

            Case cusValToDate.ID
                ' 終了日時の整合性チェックを行う
                If toDate.Text <> "" Then
                    If IsDate(toDate.Text) = False Then
                        args.IsValid = False
                        customValidator.ErrorMessage = "終了日付の形式が不正です"
                        Exit Sub
                    End If
                    If toDate.Text.Length > 10 Then
                        args.IsValid = False
                        customValidator.ErrorMessage = "終了日付は10文字以内で入力してください"
                        Exit Sub
                    End If
                End If
        End Select
    End Sub

    '
    ' ページインデックスが変わった時のイベント処理を行う
    '
    Private Sub downloadLogList_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles downloadLogList.PageIndexChanging
        ' The query is run again for every page change, from the boxes as they stand now.
        Page.Validate()
        If Page.IsValid = False Then Exit Sub
        ' When validation fails, the grid is not rebound and stays on its current page.
        GridViewBind(e.NewPageIndex)
    End Sub

    ''' <summary>
    ''' Each setter writes only when the value differs, and it raises no change notification.
    ''' </summary>
    <Column(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property OPERATOR_ID() As String
        Get
            Return Me._OPERATOR_ID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._OPERATOR_ID, value) = False) Then
                Me._OPERATOR_ID = value
            End If
        End Set
    End Property

    <Column(Storage:="_DOWNLOAD_FILENAME", DbType:="VarChar(256) NOT NULL", CanBeNull:=False)> _
    Public Property DOWNLOAD_FILENAME() As String
        Get
            Return Me._DOWNLOAD_FILENAME
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DOWNLOAD_FILENAME, value) = False) Then
                Me._DOWNLOAD_FILENAME = value
            End If
        End Set
    End Property

    <Column(Storage:="_DOWNLOAD_COUNT", DbType:="Int NOT NULL")> _
    Public Property DOWNLOAD_COUNT() As Integer
        Get
            Return Me._DOWNLOAD_COUNT
        End Get
        Set(ByVal value As Integer)
            ' The value-type properties compare with = instead of String.Equals, with the same
            ' write-only-on-change rule.
            If ((Me._DOWNLOAD_COUNT = value) = False) Then
                Me._DOWNLOAD_COUNT = value
            End If
        End Set
    End Property

    <Column(Storage:="_DOWNLOAD_DATE", DbType:="DateTime NOT NULL")> _
    Public Property DOWNLOAD_DATE() As Date
        Get
            Return Me._DOWNLOAD_DATE
        End Get
        Set(ByVal value As Date)
            If ((Me._DOWNLOAD_DATE = value) = False) Then
                Me._DOWNLOAD_DATE = value
            End If
        End Set
    End Property

    <Column(Storage:="_IP_ADDRESS", DbType:="VarChar(256) NOT NULL", CanBeNull:=False)> _
    Public Property IP_ADDRESS() As String
        Get
            Return Me._IP_ADDRESS
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IP_ADDRESS, value) = False) Then
                Me._IP_ADDRESS = value
            End If
        End Set
    End Property

    <Column(Storage:="_SESSION_ID", DbType:="VarChar(256) NOT NULL", CanBeNull:=False)> _
    Public Property SESSION_ID() As String
        Get
            Return Me._SESSION_ID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SESSION_ID, value) = False) Then
                Me._SESSION_ID = value
            End If
        End Set
    End Property

End Class
