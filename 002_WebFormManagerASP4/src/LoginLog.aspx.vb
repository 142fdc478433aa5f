' Lists login records for user managers, filtered by an operator ID substring and a date range and
' capped at a chosen row count. The page class also serves as the LINQ to SQL entity for
' dbo.LoginLog, so its column properties are what the query reads and what the grid shows. A
' search and a grid page change both run the server validators and then call GridViewBind.
' GridViewBind rebuilds the query from the current text boxes each time. Access needs an
' AccountInfo in session that has the user-manager role.
Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


<Table(Name:="dbo.LoginLog")> _
Partial Public Class LoginLog
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Same gate as the log manager page: no session account, or no user-manager role, sends the
    ''' request to Maintenance.aspx before any search can run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim info As AccountInfo = Session("AccountInfo")
        If info Is Nothing Then
            Response.Redirect("Maintenance.aspx")
        End If
        If Not info.roleUserManager Then
            Response.Redirect("Maintenance.aspx")
        End If
    End Sub

    Protected Sub search_Click(ByVal sender As Object, ByVal e As EventArgs) Handles search.Click
        ' Validate runs every validator on the page, including the three custom ones handled
        ' below.
        Page.Validate()
        If Not Page.IsValid Then
            Return
        End If
        ' A new search always starts on the first grid page.
        GridViewBind(0)
    End Sub

    Private Sub GridViewBind(ByVal page As Integer)
        Dim connectionString As String = Util.GetConnectionString()
        Dim dbContext As WebFormDBDataContext = New WebFormDBDataContext(connectionString)
        Dim dbModel As DBModelLoginLog = New DBModelLoginLog()
        ' These extremes are only defaults, because the Where clause drops each date bound itself
        ' when its box is empty.
        Dim fromDateValue As DateTime = DateTime.MinValue
        If Not fromDate.Text = "" Then
            ' Both callers validate first, so this text has already passed IsDate and is at most
            ' 10 characters.
            fromDateValue = DateTime.Parse(fromDate.Text)
        End If
        Dim toDateValue As DateTime = DateTime.MaxValue
        If Not toDate.Text = "" Then
            ' One day is added so the whole end day is included. A to-date of day D bounds logins
            ' before D+1 00:00.
            toDateValue = DateTime.Parse(toDate.Text).AddDays(1)
        End If
        ' The page class itself is the LINQ to SQL entity for dbo.LoginLog. Contains becomes a
        ' substring match. Take runs after ordering, so only the newest N rows by login date are
        ' kept, and paging splits those N. The query runs when ToList reads it for the grid.
        dbModel.LoginLog = (From t In dbContext.GetTable(Of LoginLog)() _
                                Order By t.LOGIN_DATE Descending _
                                Where (operatorId.Text = "" OrElse t.OPERATOR_ID.Contains(operatorId.Text)) _
                                AndAlso (fromDate.Text = "" OrElse t.LOGIN_DATE >= fromDateValue) _
                                AndAlso (toDate.Text = "" OrElse t.LOGIN_DATE < toDateValue) _
                                ).Take(viewCount.SelectedValue)
        ' PageIndex is set before binding, so the grid shows the requested page of the capped
        ' list. For example, with 100 rows taken and a page size of 20, the grid has five pages.
        loginLogList.PageIndex = page
        loginLogList.PageSize = Util.GetAppSetting("PageSizeLoginLogList")
        ' The grid pages an in-memory list, so each bind loads every row up to the Take count, not
        ' just one page.
        loginLogList.DataSource = dbModel.LoginLog.ToList()
        loginLogList.DataBind()
    End Sub

    ''' <summary>
    ''' One handler serves three validators and tells them apart by the sender's ID. An empty box is
    ''' always valid. Only the failing branches set IsValid, and each sets its own message when it
    ''' fails.
    ''' </summary>
    Private Sub CustomValidate_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cusValOperatorId.ServerValidate, cusValFromDate.ServerValidate, cusValToDate.ServerValidate
        Dim customValidate As CustomValidator = source
        Select Case customValidate.ID
            Case cusValOperatorId.ID
                If Not operatorId.Text = "" Then
                    If operatorId.Text.Length > 20 Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "オペレータIDは20文字以内で入力してください"
                    End If
                End If
            Case cusValFromDate.ID
                If Not fromDate.Text = "" Then
                    ' Format is checked before length, so text that is not a date gets the format
                    ' message even when it is also too long. A date written as yyyy/MM/dd is
                    ' exactly 10 characters and passes.
                    If Not IsDate(fromDate.Text) Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "開始日付の形式が不正です"
                    ElseIf fromDate.Text.Length > 10 Then
                        args.IsValid = False
                        customValidate.ErrorMessage = "開始日付は10文字以内で入力してください"
                    End If
                End If
            Case cusValToDate.ID
                If Not toDate.Text = "" Then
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

    Private Sub loginLogList_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles loginLogList.PageIndexChanging
        ' This rebinds from the current box values, not from those of the last search, so they
        ' are validated first.
        Page.Validate()
        If Not Page.IsValid Then Return
        GridViewBind(e.NewPageIndex)
    End Sub

    ''' <summary>
    ''' Storage names the backing field, so LINQ to SQL fills rows straight into the field and does
    ''' not go through the setter. The setters assign only when the value changes.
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

    <Column(Storage:="_LOGIN_SUCCESSFUL", DbType:="Bit NOT NULL")> _
    Public Property LOGIN_SUCCESSFUL() As Boolean
        Get
            Return Me._LOGIN_SUCCESSFUL
        End Get
        Set(ByVal value As Boolean)
            If ((Me._LOGIN_SUCCESSFUL = value) = False) Then
                Me._LOGIN_SUCCESSFUL = value
            End If
        End Set
    End Property

    <Column(Storage:="_LOGIN_DATE", DbType:="DateTime NOT NULL")> _
    Public Property LOGIN_DATE() As DateTime
        Get
            Return Me._LOGIN_DATE
        End Get
        Set(ByVal value As DateTime)
            If (Me._LOGIN_DATE <> value) Then
                Me._LOGIN_DATE = value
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

    ''' <summary>
    ''' These names must match the Storage arguments above, or the column mapping breaks.
    ''' </summary>
    Private _OPERATOR_ID As String
    Private _LOGIN_SUCCESSFUL As Boolean
    Private _LOGIN_DATE As Date
    Private _IP_ADDRESS As String
    Private _SESSION_ID As String
End Class
