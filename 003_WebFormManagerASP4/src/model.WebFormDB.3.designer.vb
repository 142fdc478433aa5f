Option Strict On
Option Explicit On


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
