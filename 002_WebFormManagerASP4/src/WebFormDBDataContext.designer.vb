Option Strict On
Option Explicit On

Imports System.Reflection

<Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="WebFormASP4")>  _
Public Class WebFormDBDataContext
	Inherits Global.System.Data.Linq.DataContext
	
	Private Shared mappingSource As Global.System.Data.Linq.Mapping.MappingSource = New Global.System.Data.Linq.Mapping.AttributeMappingSource()
	
  Public Sub New() 
    MyBase.New(Global.System.Configuration.ConfigurationManager.ConnectionStrings("WebFormASP4ConnectionString").ConnectionString, mappingSource)
  End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As Global.System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As Global.System.Data.IDbConnection, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public ReadOnly Property RequestData() As Global.System.Data.Linq.Table(Of RequestData)
		Get
			Return Me.GetTable(Of RequestData)
		End Get
	End Property
	
	Public ReadOnly Property StatusHistory() As Global.System.Data.Linq.Table(Of StatusHistory)
		Get
			Return Me.GetTable(Of StatusHistory)
		End Get
	End Property
	
	Public ReadOnly Property MstUser() As Global.System.Data.Linq.Table(Of MstUser)
		Get
			Return Me.GetTable(Of MstUser)
		End Get
	End Property
	
	Public ReadOnly Property LoginLog() As Global.System.Data.Linq.Table(Of LoginLog)
		Get
			Return Me.GetTable(Of LoginLog)
		End Get
	End Property
	
	Public ReadOnly Property DownloadLog() As Global.System.Data.Linq.Table(Of DownloadLog)
		Get
			Return Me.GetTable(Of DownloadLog)
		End Get
	End Property
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.insertStatusHistory")>  _
	Public Function insertStatusHistory(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SEQ_ID", DbType:="Int")> ByVal sEQ_ID As Global.System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OLD_STATUS", DbType:="Int")> ByVal oLD_STATUS As Global.System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OLD_STATUS_TEXT", DbType:="VarChar(100)")> ByVal oLD_STATUS_TEXT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="NEW_STATUS", DbType:="Int")> ByVal nEW_STATUS As Global.System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="NEW_STATUS_TEXT", DbType:="VarChar(100)")> ByVal nEW_STATUS_TEXT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="COMMENT", DbType:="VarChar(1024)")> ByVal cOMMENT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), sEQ_ID, oLD_STATUS, oLD_STATUS_TEXT, nEW_STATUS, nEW_STATUS_TEXT, cOMMENT, oPERATOR_ID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.insertUserMst")>  _
	Public Function insertUserMst(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ENCRYPTED_PASSWORD", DbType:="VarChar(256)")> ByVal eNCRYPTED_PASSWORD As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_NAME", DbType:="VarChar(50)")> ByVal oPERATOR_NAME As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ROLE", DbType:="VarChar(100)")> ByVal rOLE As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ROLE_TEXT", DbType:="VarChar(256)")> ByVal rOLE_TEXT As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, eNCRYPTED_PASSWORD, oPERATOR_NAME, rOLE, rOLE_TEXT)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.updateUserMst")>  _
	Public Function updateUserMst(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_NAME", DbType:="VarChar(50)")> ByVal oPERATOR_NAME As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ROLE", DbType:="VarChar(100)")> ByVal rOLE As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ROLE_TEXT", DbType:="VarChar(256)")> ByVal rOLE_TEXT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="LOCK", DbType:="Bit")> ByVal lOCK As Global.System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DISABLED", DbType:="Bit")> ByVal dISABLED As Global.System.Nullable(Of Boolean)) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, oPERATOR_NAME, rOLE, rOLE_TEXT, lOCK, dISABLED)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.updatePassword")>  _
	Public Function updatePassword(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="INITIAL_PASSWORD", DbType:="Bit")> ByVal iNITIAL_PASSWORD As Global.System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ENCRYPTED_PASSWORD", DbType:="VarChar(256)")> ByVal eNCRYPTED_PASSWORD As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, iNITIAL_PASSWORD, eNCRYPTED_PASSWORD)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.insertDownloadLog")>  _
	Public Function insertDownloadLog(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DOWNLOAD_FILENAME", DbType:="VarChar(256)")> ByVal dOWNLOAD_FILENAME As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="DOWNLOAD_COUNT", DbType:="Int")> ByVal dOWNLOAD_COUNT As Global.System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="IP_ADDRESS", DbType:="VarChar(256)")> ByVal iP_ADDRESS As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SESSION_ID", DbType:="VarChar(256)")> ByVal sESSION_ID As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, dOWNLOAD_FILENAME, dOWNLOAD_COUNT, iP_ADDRESS, sESSION_ID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.executeLogin")>  _
	Public Function executeLogin(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="LOGIN_SUCCESSFUL", DbType:="Bit")> ByVal lOGIN_SUCCESSFUL As Global.System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="FAILED_COUNT", DbType:="Int")> ByVal fAILED_COUNT As Global.System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="LOCK", DbType:="Bit")> ByVal lOCK As Global.System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="IP_ADDRESS", DbType:="VarChar(256)")> ByVal iP_ADDRESS As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SESSION_ID", DbType:="VarChar(256)")> ByVal sESSION_ID As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, lOGIN_SUCCESSFUL, fAILED_COUNT, lOCK, iP_ADDRESS, sESSION_ID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.insertLoginLog")>  _
	Public Function insertLoginLog(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OPERATOR_ID", DbType:="VarChar(50)")> ByVal oPERATOR_ID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="LOGIN_SUCCESSFUL", DbType:="Bit")> ByVal lOGIN_SUCCESSFUL As Global.System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="IP_ADDRESS", DbType:="VarChar(256)")> ByVal iP_ADDRESS As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SESSION_ID", DbType:="VarChar(256)")> ByVal sESSION_ID As String) As Integer
		Dim result As Global.System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), oPERATOR_ID, lOGIN_SUCCESSFUL, iP_ADDRESS, sESSION_ID)
		Return CType(result.ReturnValue,Integer)
	End Function
End Class
