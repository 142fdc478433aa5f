Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.Reflection


<System.Data.Linq.Mapping.DatabaseAttribute(Name:="WebFormASP4")>  _
Partial Public Class WebFormDBDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnCreated()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New(Global.System.Configuration.ConfigurationManager.ConnectionStrings("WebFormASP4ConnectionString").ConnectionString, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.insertRequest")>  _
	Public Function insertRequest(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SEQ_ID", DbType:="Int")> ByRef sEQ_ID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SEI_KANJI", DbType:="VarChar(50)")> ByVal sEI_KANJI As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="MEI_KANJI", DbType:="VarChar(50)")> ByVal mEI_KANJI As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SEI_KANA", DbType:="VarChar(50)")> ByVal sEI_KANA As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="MEI_KANA", DbType:="VarChar(50)")> ByVal mEI_KANA As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="BIRTH_DATE", DbType:="VarChar(8)")> ByVal bIRTH_DATE As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="GENDER", DbType:="Int")> ByVal gENDER As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="GENDER_TEXT", DbType:="VarChar(100)")> ByVal gENDER_TEXT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ZIP1", DbType:="VarChar(10)")> ByVal zIP1 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ZIP2", DbType:="VarChar(10)")> ByVal zIP2 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ADDRESS1", DbType:="VarChar(60)")> ByVal aDDRESS1 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ADDRESS2", DbType:="VarChar(60)")> ByVal aDDRESS2 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ADDRESS3", DbType:="VarChar(80)")> ByVal aDDRESS3 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ADDRESS4", DbType:="VarChar(80)")> ByVal aDDRESS4 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="TEL1", DbType:="VarChar(10)")> ByVal tEL1 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="TEL2", DbType:="VarChar(10)")> ByVal tEL2 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="TEL3", DbType:="VarChar(10)")> ByVal tEL3 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="M_TEL1", DbType:="VarChar(10)")> ByVal m_TEL1 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="M_TEL2", DbType:="VarChar(10)")> ByVal m_TEL2 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="M_TEL3", DbType:="VarChar(10)")> ByVal m_TEL3 As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="E_MAIL", DbType:="VarChar(100)")> ByVal e_MAIL As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OCCUPATION", DbType:="Int")> ByVal oCCUPATION As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="OCCUPATION_TEXT", DbType:="VarChar(100)")> ByVal oCCUPATION_TEXT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="IP_ADDRESS", DbType:="VarChar(100)")> ByVal iP_ADDRESS As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SESSION_ID", DbType:="VarChar(100)")> ByVal sESSION_ID As String) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), sEQ_ID, sEI_KANJI, mEI_KANJI, sEI_KANA, mEI_KANA, bIRTH_DATE, gENDER, gENDER_TEXT, zIP1, zIP2, aDDRESS1, aDDRESS2, aDDRESS3, aDDRESS4, tEL1, tEL2, tEL3, m_TEL1, m_TEL2, m_TEL3, e_MAIL, oCCUPATION, oCCUPATION_TEXT, iP_ADDRESS, sESSION_ID)
		sEQ_ID = CType(result.GetParameterValue(0),System.Nullable(Of Integer))
		Return CType(result.ReturnValue,Integer)
	End Function
End Class
