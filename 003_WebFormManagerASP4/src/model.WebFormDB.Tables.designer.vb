Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.RequestData")>  _
Public Class RequestData
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    #Region "プライベートメンバー"
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _SEQ_ID As Integer
    
    Private _SEI_KANJI As String
    
    Private _MEI_KANJI As String
    
    Private _SEI_KANA As String
    
    Private _MEI_KANA As String
    
    Private _BIRTH_DATE As String
    
    Private _GENDER As Integer
    
    Private _GENDER_TEXT As String
    
    Private _ZIP1 As String
    
    Private _ZIP2 As String
    
    Private _ADDRESS1 As String
    
    Private _ADDRESS2 As String
    
    Private _ADDRESS3 As String
    
    Private _ADDRESS4 As String
    
    Private _TEL1 As String
    
    Private _TEL2 As String
    
    Private _TEL3 As String
    
    Private _M_TEL1 As String
    
    Private _M_TEL2 As String
    
    Private _M_TEL3 As String
    
    Private _E_MAIL As String
    
    Private _OCCUPATION As Integer
    
    Private _OCCUPATION_TEXT As String
    
    Private _REQUEST_DATE As Date
    
    Private _IP_ADDRESS As String
    
    Private _SESSION_ID As String
    
    Private _STATUS As Integer
    
    Private _STATUS_TEXT As String
    #End Region
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_SEQ_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property SEQ_ID() As Integer
        Get
            Return Me._SEQ_ID
        End Get
        Set
            If ((Me._SEQ_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SEQ_ID = value
                Me.SendPropertyChanged("SEQ_ID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_SEI_KANJI", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property SEI_KANJI() As String
        Get
            Return Me._SEI_KANJI
        End Get
        Set
            If (String.Equals(Me._SEI_KANJI, value) = false) Then
                Me.SendPropertyChanging
                Me._SEI_KANJI = value
                Me.SendPropertyChanged("SEI_KANJI")
            End If
        End Set
    End Property
    
    <Column(Storage:="_MEI_KANJI", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property MEI_KANJI() As String
        Get
            Return Me._MEI_KANJI
        End Get
        Set
            If (String.Equals(Me._MEI_KANJI, value) = false) Then
                Me.SendPropertyChanging
                Me._MEI_KANJI = value
                Me.SendPropertyChanged("MEI_KANJI")
            End If
        End Set
    End Property
    
    <Column(Storage:="_SEI_KANA", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property SEI_KANA() As String
        Get
            Return Me._SEI_KANA
        End Get
        Set
            If (String.Equals(Me._SEI_KANA, value) = false) Then
                Me.SendPropertyChanging
                Me._SEI_KANA = value
                Me.SendPropertyChanged("SEI_KANA")
            End If
        End Set
    End Property
    
    <Column(Storage:="_MEI_KANA", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property MEI_KANA() As String
        Get
            Return Me._MEI_KANA
        End Get
        Set
            If (String.Equals(Me._MEI_KANA, value) = false) Then
                Me.SendPropertyChanging
                Me._MEI_KANA = value
                Me.SendPropertyChanged("MEI_KANA")
            End If
        End Set
    End Property
    
    <Column(Storage:="_BIRTH_DATE", DbType:="VarChar(8) NOT NULL", CanBeNull:=false)>  _
    Public Property BIRTH_DATE() As String
        Get
            Return Me._BIRTH_DATE
        End Get
        Set
            If (String.Equals(Me._BIRTH_DATE, value) = false) Then
                Me.SendPropertyChanging
                Me._BIRTH_DATE = value
                Me.SendPropertyChanged("BIRTH_DATE")
            End If
        End Set
    End Property
    
    <Column(Storage:="_GENDER", DbType:="Int NOT NULL")>  _
    Public Property GENDER() As Integer
        Get
            Return Me._GENDER
        End Get
        Set
            If ((Me._GENDER = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GENDER = value
                Me.SendPropertyChanged("GENDER")
            End If
        End Set
    End Property
    
    <Column(Storage:="_GENDER_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property GENDER_TEXT() As String
        Get
            Return Me._GENDER_TEXT
        End Get
        Set
            If (String.Equals(Me._GENDER_TEXT, value) = false) Then
                Me.SendPropertyChanging
                Me._GENDER_TEXT = value
                Me.SendPropertyChanged("GENDER_TEXT")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ZIP1", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
    Public Property ZIP1() As String
        Get
            Return Me._ZIP1
        End Get
        Set
            If (String.Equals(Me._ZIP1, value) = false) Then
                Me.SendPropertyChanging
                Me._ZIP1 = value
                Me.SendPropertyChanged("ZIP1")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ZIP2", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
    Public Property ZIP2() As String
        Get
            Return Me._ZIP2
        End Get
        Set
            If (String.Equals(Me._ZIP2, value) = false) Then
                Me.SendPropertyChanging
                Me._ZIP2 = value
                Me.SendPropertyChanged("ZIP2")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ADDRESS1", DbType:="VarChar(60) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS1() As String
        Get
            Return Me._ADDRESS1
        End Get
        Set
            If (String.Equals(Me._ADDRESS1, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS1 = value
                Me.SendPropertyChanged("ADDRESS1")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ADDRESS2", DbType:="VarChar(60) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS2() As String
        Get
            Return Me._ADDRESS2
        End Get
        Set
            If (String.Equals(Me._ADDRESS2, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS2 = value
                Me.SendPropertyChanged("ADDRESS2")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ADDRESS3", DbType:="VarChar(80) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS3() As String
        Get
            Return Me._ADDRESS3
        End Get
        Set
            If (String.Equals(Me._ADDRESS3, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS3 = value
                Me.SendPropertyChanged("ADDRESS3")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ADDRESS4", DbType:="VarChar(80)")>  _
    Public Property ADDRESS4() As String
        Get
            Return Me._ADDRESS4
        End Get
        Set
            If (String.Equals(Me._ADDRESS4, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS4 = value
                Me.SendPropertyChanged("ADDRESS4")
            End If
        End Set
    End Property
    
    <Column(Storage:="_TEL1", DbType:="VarChar(10)")>  _
    Public Property TEL1() As String
        Get
            Return Me._TEL1
        End Get
        Set
            If (String.Equals(Me._TEL1, value) = false) Then
                Me.SendPropertyChanging
                Me._TEL1 = value
                Me.SendPropertyChanged("TEL1")
            End If
        End Set
    End Property
    
    <Column(Storage:="_TEL2", DbType:="VarChar(10)")>  _
    Public Property TEL2() As String
        Get
            Return Me._TEL2
        End Get
        Set
            If (String.Equals(Me._TEL2, value) = false) Then
                Me.SendPropertyChanging
                Me._TEL2 = value
                Me.SendPropertyChanged("TEL2")
            End If
        End Set
    End Property
    
    <Column(Storage:="_TEL3", DbType:="VarChar(10)")>  _
    Public Property TEL3() As String
        Get
            Return Me._TEL3
        End Get
        Set
            If (String.Equals(Me._TEL3, value) = false) Then
                Me.SendPropertyChanging
                Me._TEL3 = value
                Me.SendPropertyChanged("TEL3")
            End If
        End Set
    End Property
    
    <Column(Storage:="_M_TEL1", DbType:="VarChar(10)")>  _
    Public Property M_TEL1() As String
        Get
            Return Me._M_TEL1
        End Get
        Set
            If (String.Equals(Me._M_TEL1, value) = false) Then
                Me.SendPropertyChanging
                Me._M_TEL1 = value
                Me.SendPropertyChanged("M_TEL1")
            End If
        End Set
    End Property
    
    <Column(Storage:="_M_TEL2", DbType:="VarChar(10)")>  _
    Public Property M_TEL2() As String
        Get
            Return Me._M_TEL2
        End Get
        Set
            If (String.Equals(Me._M_TEL2, value) = false) Then
                Me.SendPropertyChanging
                Me._M_TEL2 = value
                Me.SendPropertyChanged("M_TEL2")
            End If
        End Set
    End Property
    
    <Column(Storage:="_M_TEL3", DbType:="VarChar(10)")>  _
    Public Property M_TEL3() As String
        Get
            Return Me._M_TEL3
        End Get
        Set
            If (String.Equals(Me._M_TEL3, value) = false) Then
                Me.SendPropertyChanging
                Me._M_TEL3 = value
                Me.SendPropertyChanged("M_TEL3")
            End If
        End Set
    End Property
    
    <Column(Storage:="_E_MAIL", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property E_MAIL() As String
        Get
            Return Me._E_MAIL
        End Get
        Set
            If (String.Equals(Me._E_MAIL, value) = false) Then
                Me.SendPropertyChanging
                Me._E_MAIL = value
                Me.SendPropertyChanged("E_MAIL")
            End If
        End Set
    End Property
    
    <Column(Storage:="_OCCUPATION", DbType:="Int NOT NULL")>  _
    Public Property OCCUPATION() As Integer
        Get
            Return Me._OCCUPATION
        End Get
        Set
            If ((Me._OCCUPATION = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OCCUPATION = value
                Me.SendPropertyChanged("OCCUPATION")
            End If
        End Set
    End Property
    
    <Column(Storage:="_OCCUPATION_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property OCCUPATION_TEXT() As String
        Get
            Return Me._OCCUPATION_TEXT
        End Get
        Set
            If (String.Equals(Me._OCCUPATION_TEXT, value) = false) Then
                Me.SendPropertyChanging
                Me._OCCUPATION_TEXT = value
                Me.SendPropertyChanged("OCCUPATION_TEXT")
            End If
        End Set
    End Property
    
    <Column(Storage:="_REQUEST_DATE", DbType:="DateTime NOT NULL")>  _
    Public Property REQUEST_DATE() As Date
        Get
            Return Me._REQUEST_DATE
        End Get
        Set
            If ((Me._REQUEST_DATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._REQUEST_DATE = value
                Me.SendPropertyChanged("REQUEST_DATE")
            End If
        End Set
    End Property
    
    <Column(Storage:="_IP_ADDRESS", DbType:="VarChar(100)")>  _
    Public Property IP_ADDRESS() As String
        Get
            Return Me._IP_ADDRESS
        End Get
        Set
            If (String.Equals(Me._IP_ADDRESS, value) = false) Then
                Me.SendPropertyChanging
                Me._IP_ADDRESS = value
                Me.SendPropertyChanged("IP_ADDRESS")
            End If
        End Set
    End Property
    
    <Column(Storage:="_SESSION_ID", DbType:="VarChar(100)")>  _
    Public Property SESSION_ID() As String
        Get
            Return Me._SESSION_ID
        End Get
        Set
            If (String.Equals(Me._SESSION_ID, value) = false) Then
                Me.SendPropertyChanging
                Me._SESSION_ID = value
                Me.SendPropertyChanged("SESSION_ID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_STATUS", DbType:="Int NOT NULL")>  _
    Public Property STATUS() As Integer
        Get
            Return Me._STATUS
        End Get
        Set
            If ((Me._STATUS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._STATUS = value
                Me.SendPropertyChanged("STATUS")
            End If
        End Set
    End Property
    
    <Column(Storage:="_STATUS_TEXT", DbType:="VarChar(100)")>  _
    Public Property STATUS_TEXT() As String
        Get
            Return Me._STATUS_TEXT
        End Get
        Set
            If (String.Equals(Me._STATUS_TEXT, value) = false) Then
                Me.SendPropertyChanging
                Me._STATUS_TEXT = value
                Me.SendPropertyChanged("STATUS_TEXT")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, RequestData.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.StatusHistory")>  _
Public Class StatusHistory
    
    #Region "プライベートメンバー"
    
    Private _SEQ_ID As Integer
    
    Private _OLD_STATUS As Integer
    
    Private _OLD_STATUS_TEXT As String
    
    Private _NEW_STATUS As Integer
    
    Private _NEW_STATUS_TEXT As String
    
    Private _COMMENT As String
    
    Private _CREATE_DATE As Date
    
    Private _OPERATOR_ID As String
    #End Region
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_SEQ_ID", DbType:="Int NOT NULL")>  _
    Public Property SEQ_ID() As Integer
        Get
            Return Me._SEQ_ID
        End Get
        Set
            If ((Me._SEQ_ID = value)  _
                        = false) Then
                Me._SEQ_ID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_OLD_STATUS", DbType:="Int NOT NULL")>  _
    Public Property OLD_STATUS() As Integer
        Get
            Return Me._OLD_STATUS
        End Get
        Set
            If ((Me._OLD_STATUS = value)  _
                        = false) Then
                Me._OLD_STATUS = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_OLD_STATUS_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property OLD_STATUS_TEXT() As String
        Get
            Return Me._OLD_STATUS_TEXT
        End Get
        Set
            If (String.Equals(Me._OLD_STATUS_TEXT, value) = false) Then
                Me._OLD_STATUS_TEXT = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_NEW_STATUS", DbType:="Int NOT NULL")>  _
    Public Property NEW_STATUS() As Integer
        Get
            Return Me._NEW_STATUS
        End Get
        Set
            If ((Me._NEW_STATUS = value)  _
                        = false) Then
                Me._NEW_STATUS = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_NEW_STATUS_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property NEW_STATUS_TEXT() As String
        Get
            Return Me._NEW_STATUS_TEXT
        End Get
        Set
            If (String.Equals(Me._NEW_STATUS_TEXT, value) = false) Then
                Me._NEW_STATUS_TEXT = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_COMMENT", DbType:="VarChar(1024) NOT NULL", CanBeNull:=false)>  _
    Public Property COMMENT() As String
        Get
            Return Me._COMMENT
        End Get
        Set
            If (String.Equals(Me._COMMENT, value) = false) Then
                Me._COMMENT = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_CREATE_DATE", DbType:="DateTime NOT NULL")>  _
    Public Property CREATE_DATE() As Date
        Get
            Return Me._CREATE_DATE
        End Get
        Set
            If ((Me._CREATE_DATE = value)  _
                        = false) Then
                Me._CREATE_DATE = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property OPERATOR_ID() As String
        Get
            Return Me._OPERATOR_ID
        End Get
        Set
            If (String.Equals(Me._OPERATOR_ID, value) = false) Then
                Me._OPERATOR_ID = value
            End If
        End Set
    End Property
End Class

<Table(Name:="dbo.MstUser")>  _
Public Class MstUser
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    #Region "プライベートメンバー"
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _OPERATOR_ID As String
    
    Private _ENCRYPTED_PASSWORD As String
    
    Private _OPERATOR_NAME As String
    
    Private _ROLE As String
    
    Private _ROLE_TEXT As String
    
    Private _LAST_PASSWORD_CHANGE As System.Nullable(Of Date)
    
    Private _INITIAL_PASSWORD As Boolean
    
    Private _LOCK As Boolean
    
    Private _FAILED_COUNT As Integer
    
    Private _LAST_LOGIN_DATE As System.Nullable(Of Date)
    
    Private _LAST_LOGIN_DATE2 As System.Nullable(Of Date)
    
    Private _DATE_CREATED As Date
    
    Private _DISABLED As Boolean
    #End Region
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property OPERATOR_ID() As String
        Get
            Return Me._OPERATOR_ID
        End Get
        Set
            If (String.Equals(Me._OPERATOR_ID, value) = false) Then
                Me.SendPropertyChanging
                Me._OPERATOR_ID = value
                Me.SendPropertyChanged("OPERATOR_ID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ENCRYPTED_PASSWORD", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property ENCRYPTED_PASSWORD() As String
        Get
            Return Me._ENCRYPTED_PASSWORD
        End Get
        Set
            If (String.Equals(Me._ENCRYPTED_PASSWORD, value) = false) Then
                Me.SendPropertyChanging
                Me._ENCRYPTED_PASSWORD = value
                Me.SendPropertyChanged("ENCRYPTED_PASSWORD")
            End If
        End Set
    End Property
    
    <Column(Storage:="_OPERATOR_NAME", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property OPERATOR_NAME() As String
        Get
            Return Me._OPERATOR_NAME
        End Get
        Set
            If (String.Equals(Me._OPERATOR_NAME, value) = false) Then
                Me.SendPropertyChanging
                Me._OPERATOR_NAME = value
                Me.SendPropertyChanged("OPERATOR_NAME")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ROLE", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property ROLE() As String
        Get
            Return Me._ROLE
        End Get
        Set
            If (String.Equals(Me._ROLE, value) = false) Then
                Me.SendPropertyChanging
                Me._ROLE = value
                Me.SendPropertyChanged("ROLE")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ROLE_TEXT", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
    Public Property ROLE_TEXT() As String
        Get
            Return Me._ROLE_TEXT
        End Get
        Set
            If (String.Equals(Me._ROLE_TEXT, value) = false) Then
                Me.SendPropertyChanging
                Me._ROLE_TEXT = value
                Me.SendPropertyChanged("ROLE_TEXT")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LAST_PASSWORD_CHANGE", DbType:="DateTime")>  _
    Public Property LAST_PASSWORD_CHANGE() As System.Nullable(Of Date)
        Get
            Return Me._LAST_PASSWORD_CHANGE
        End Get
        Set
            If (Me._LAST_PASSWORD_CHANGE.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._LAST_PASSWORD_CHANGE = value
                Me.SendPropertyChanged("LAST_PASSWORD_CHANGE")
            End If
        End Set
    End Property
    
    <Column(Storage:="_INITIAL_PASSWORD", DbType:="Bit NOT NULL")>  _
    Public Property INITIAL_PASSWORD() As Boolean
        Get
            Return Me._INITIAL_PASSWORD
        End Get
        Set
            If ((Me._INITIAL_PASSWORD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INITIAL_PASSWORD = value
                Me.SendPropertyChanged("INITIAL_PASSWORD")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LOCK", DbType:="Bit NOT NULL")>  _
    Public Property LOCK() As Boolean
        Get
            Return Me._LOCK
        End Get
        Set
            If ((Me._LOCK = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LOCK = value
                Me.SendPropertyChanged("LOCK")
            End If
        End Set
    End Property
    
    <Column(Storage:="_FAILED_COUNT", DbType:="Int NOT NULL")>  _
    Public Property FAILED_COUNT() As Integer
        Get
            Return Me._FAILED_COUNT
        End Get
        Set
            If ((Me._FAILED_COUNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._FAILED_COUNT = value
                Me.SendPropertyChanged("FAILED_COUNT")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LAST_LOGIN_DATE", DbType:="DateTime")>  _
    Public Property LAST_LOGIN_DATE() As System.Nullable(Of Date)
        Get
            Return Me._LAST_LOGIN_DATE
        End Get
        Set
            If (Me._LAST_LOGIN_DATE.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._LAST_LOGIN_DATE = value
                Me.SendPropertyChanged("LAST_LOGIN_DATE")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LAST_LOGIN_DATE2", DbType:="DateTime")>  _
    Public Property LAST_LOGIN_DATE2() As System.Nullable(Of Date)
        Get
            Return Me._LAST_LOGIN_DATE2
        End Get
        Set
            If (Me._LAST_LOGIN_DATE2.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._LAST_LOGIN_DATE2 = value
                Me.SendPropertyChanged("LAST_LOGIN_DATE2")
            End If
        End Set
    End Property
    
    <Column(Storage:="_DATE_CREATED", DbType:="DateTime NOT NULL")>  _
    Public Property DATE_CREATED() As Date
        Get
            Return Me._DATE_CREATED
        End Get
        Set
            If ((Me._DATE_CREATED = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DATE_CREATED = value
                Me.SendPropertyChanged("DATE_CREATED")
            End If
        End Set
    End Property
    
    <Column(Storage:="_DISABLED", DbType:="Bit NOT NULL")>  _
    Public Property DISABLED() As Boolean
        Get
            Return Me._DISABLED
        End Get
        Set
            If ((Me._DISABLED = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DISABLED = value
                Me.SendPropertyChanged("DISABLED")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, MstUser.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.LoginLog")>  _
Public Class LoginLog
    
    #Region "プライベートメンバー"
    
    Private _OPERATOR_ID As String
    
    Private _LOGIN_SUCCESSFUL As Boolean
    
    Private _LOGIN_DATE As Date
    
    Private _IP_ADDRESS As String
    
    Private _SESSION_ID As String
    #End Region
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property OPERATOR_ID() As String
        Get
            Return Me._OPERATOR_ID
        End Get
        Set
            If (String.Equals(Me._OPERATOR_ID, value) = false) Then
                Me._OPERATOR_ID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_LOGIN_SUCCESSFUL", DbType:="Bit NOT NULL")>  _
    Public Property LOGIN_SUCCESSFUL() As Boolean
        Get
            Return Me._LOGIN_SUCCESSFUL
        End Get
        Set
            If ((Me._LOGIN_SUCCESSFUL = value)  _
                        = false) Then
                Me._LOGIN_SUCCESSFUL = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_LOGIN_DATE", DbType:="DateTime NOT NULL")>  _
    Public Property LOGIN_DATE() As Date
        Get
            Return Me._LOGIN_DATE
        End Get
        Set
            If ((Me._LOGIN_DATE = value)  _
                        = false) Then
                Me._LOGIN_DATE = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_IP_ADDRESS", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
    Public Property IP_ADDRESS() As String
        Get
            Return Me._IP_ADDRESS
        End Get
        Set
            If (String.Equals(Me._IP_ADDRESS, value) = false) Then
                Me._IP_ADDRESS = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_SESSION_ID", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
    Public Property SESSION_ID() As String
        Get
            Return Me._SESSION_ID
        End Get
        Set
            If (String.Equals(Me._SESSION_ID, value) = false) Then
                Me._SESSION_ID = value
            End If
        End Set
    End Property
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DownloadLog")> _
Public Class DownloadLog
	
	Private _OPERATOR_ID As String
	
	Private _DOWNLOAD_FILENAME As String
	
	Private _DOWNLOAD_COUNT As Integer
	
	Private _DOWNLOAD_DATE As Date
	
	Private _IP_ADDRESS As String
	
	Private _SESSION_ID As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property OPERATOR_ID() As String
		Get
			Return Me._OPERATOR_ID
		End Get
		Set
			If (String.Equals(Me._OPERATOR_ID, value) = false) Then
				Me._OPERATOR_ID = value
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOWNLOAD_FILENAME", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
	Public Property DOWNLOAD_FILENAME() As String
		Get
			Return Me._DOWNLOAD_FILENAME
		End Get
		Set
			If (String.Equals(Me._DOWNLOAD_FILENAME, value) = false) Then
				Me._DOWNLOAD_FILENAME = value
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOWNLOAD_COUNT", DbType:="Int NOT NULL")>  _
	Public Property DOWNLOAD_COUNT() As Integer
		Get
			Return Me._DOWNLOAD_COUNT
		End Get
		Set
			If ((Me._DOWNLOAD_COUNT = value)  _
						= false) Then
				Me._DOWNLOAD_COUNT = value
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOWNLOAD_DATE", DbType:="DateTime NOT NULL")>  _
	Public Property DOWNLOAD_DATE() As Date
		Get
			Return Me._DOWNLOAD_DATE
		End Get
		Set
			If ((Me._DOWNLOAD_DATE = value)  _
						= false) Then
				Me._DOWNLOAD_DATE = value
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IP_ADDRESS", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
	Public Property IP_ADDRESS() As String
		Get
			Return Me._IP_ADDRESS
		End Get
		Set
			If (String.Equals(Me._IP_ADDRESS, value) = false) Then
				Me._IP_ADDRESS = value
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SESSION_ID", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
	Public Property SESSION_ID() As String
		Get
			Return Me._SESSION_ID
		End Get
		Set
			If (String.Equals(Me._SESSION_ID, value) = false) Then
				Me._SESSION_ID = value
			End If
		End Set
	End Property
End Class
