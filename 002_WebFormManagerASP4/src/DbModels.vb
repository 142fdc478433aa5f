' Maps three database tables (dbo.RequestData, dbo.StatusHistory and dbo.MstUser) to LINQ to SQL
' entity classes. Each property carries a ColumnAttribute that names its backing field, its SQL
' type and whether it may be null. When rows are loaded, LINQ to SQL writes straight into those
' Storage fields, so property setters run only when application code assigns values. RequestData
' and MstUser send every setter through one sequence: equality check, partial Changing hook,
' PropertyChanging event, assignment, PropertyChanged event, partial Changed hook. StatusHistory
' keeps the equality check and hooks but raises no events.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RequestData")>  _
Partial Public Class RequestData
    Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared PropertyChangingEventArgs with an empty property name is reused for every
	''' PropertyChanging event of every RequestData instance, so no allocation happens per
	''' assignment. Handlers cannot tell from this event which property is about to change; the
	''' specific name arrives only with the PropertyChanged event that follows.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' LINQ to SQL writes this field directly through the Storage setting, both when a row is
	''' loaded and when the identity value is read back after an insert, so SEQ_ID's setter and
	''' hooks do not run then.
	''' </summary>
	Private _SEQ_ID As Integer
	
	Private _SEI_KANJI As String
	
	Private _MEI_KANJI As String
	
	Private _SEI_KANA As String
	
	Private _MEI_KANA As String
	
	''' <summary>
	''' Held as text rather than as a Date. The column allows at most 8 characters, and nothing in
	''' this class parses or checks the contents.
	''' </summary>
	Private _BIRTH_DATE As String
	
	''' <summary>
	''' Integer code stored beside _GENDER_TEXT. The two fields are independent and no code here
	''' keeps them consistent, so a caller that sets one must also set the other. _OCCUPATION with
	''' _OCCUPATION_TEXT and _STATUS with _STATUS_TEXT work the same way.
	''' </summary>
	Private _GENDER As Integer
	
	Private _GENDER_TEXT As String
	
	''' <summary>
	''' The postal code is split across _ZIP1 and _ZIP2. Each maps to its own required VarChar(10)
	''' column and is set and compared separately.
	''' </summary>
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
	
	''' <summary>
	''' Date is a value type whose default is Date.MinValue, which lies below the range of a SQL
	''' Server DateTime column. A new instance must therefore have REQUEST_DATE assigned before its
	''' row is inserted.
	''' </summary>
	Private _REQUEST_DATE As Date
	
	Private _IP_ADDRESS As String
	
	Private _SESSION_ID As String
	
	Private _STATUS As Integer
	
	Private _STATUS_TEXT As String
	
#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnSEQ_IDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSEQ_IDChanged()
    End Sub
    Partial Private Sub OnSEI_KANJIChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnSEI_KANJIChanged()
    End Sub
    Partial Private Sub OnMEI_KANJIChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnMEI_KANJIChanged()
    End Sub
    Partial Private Sub OnSEI_KANAChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnSEI_KANAChanged()
    End Sub
    Partial Private Sub OnMEI_KANAChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnMEI_KANAChanged()
    End Sub
    Partial Private Sub OnBIRTH_DATEChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnBIRTH_DATEChanged()
    End Sub
    Partial Private Sub OnGENDERChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnGENDERChanged()
    End Sub
    Partial Private Sub OnGENDER_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnGENDER_TEXTChanged()
    End Sub
    Partial Private Sub OnZIP1Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnZIP1Changed()
    End Sub
    Partial Private Sub OnZIP2Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnZIP2Changed()
    End Sub
    Partial Private Sub OnADDRESS1Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnADDRESS1Changed()
    End Sub
    Partial Private Sub OnADDRESS2Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnADDRESS2Changed()
    End Sub
    Partial Private Sub OnADDRESS3Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnADDRESS3Changed()
    End Sub
    Partial Private Sub OnADDRESS4Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnADDRESS4Changed()
    End Sub
    Partial Private Sub OnTEL1Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnTEL1Changed()
    End Sub
    Partial Private Sub OnTEL2Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnTEL2Changed()
    End Sub
    Partial Private Sub OnTEL3Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnTEL3Changed()
    End Sub
    Partial Private Sub OnM_TEL1Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnM_TEL1Changed()
    End Sub
    Partial Private Sub OnM_TEL2Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnM_TEL2Changed()
    End Sub
    Partial Private Sub OnM_TEL3Changing(ByVal value As String)
    End Sub
    Partial Private Sub OnM_TEL3Changed()
    End Sub
    Partial Private Sub OnE_MAILChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnE_MAILChanged()
    End Sub
    Partial Private Sub OnOCCUPATIONChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnOCCUPATIONChanged()
    End Sub
    Partial Private Sub OnOCCUPATION_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOCCUPATION_TEXTChanged()
    End Sub
    Partial Private Sub OnREQUEST_DATEChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnREQUEST_DATEChanged()
    End Sub
    Partial Private Sub OnIP_ADDRESSChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnIP_ADDRESSChanged()
    End Sub
    Partial Private Sub OnSESSION_IDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnSESSION_IDChanged()
    End Sub
    Partial Private Sub OnSTATUSChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSTATUSChanged()
    End Sub
    Partial Private Sub OnSTATUS_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnSTATUS_TEXTChanged()
    End Sub
#End Region
	
	''' <summary>
	''' LINQ to SQL also uses this parameterless constructor when it materializes rows. OnCreated
	''' therefore runs before any column value is loaded and sees only defaults: 0, Nothing, False
	''' and Date.MinValue.
	''' </summary>
	Public Sub New()
		MyBase.New
		' When no other part of the partial class supplies a body for OnCreated, this call is
		' omitted entirely and costs nothing. The same holds for every On...Changing and
		' On...Changed call below.
		OnCreated
	End Sub
	
	''' <summary>
	''' Identity primary key. IsDbGenerated keeps the column out of the INSERT so the database
	''' chooses the number, and AutoSync.OnInsert copies that number back into _SEQ_ID after
	''' SubmitChanges. Until the insert completes, a new instance holds 0, and any value assigned
	''' beforehand is not what the row receives.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEQ_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property SEQ_ID() As Integer
		Get
			Return Me._SEQ_ID
		End Get
		Set
			' The equality guard means that assigning the current value again raises no events and
			' calls no hooks, so a no-op write does not mark the entity as modified.
			If ((Me._SEQ_ID = value)  _
						= false) Then
				' The Changing hook receives the proposed value while the old one is still in
				' place. An implementation that throws here stops the assignment before any event
				' fires.
				Me.OnSEQ_IDChanging(value)
				' PropertyChanging has to be raised before the field is overwritten. A LINQ to SQL
				' change tracker listening here captures the entity's original values at this
				' moment, so raising it after the assignment would record the new value as the
				' original.
				Me.SendPropertyChanging
				Me._SEQ_ID = value
				' PropertyChanged is raised only after the field holds the new value, so a handler
				' that reads SEQ_ID sees the updated number. The name string passed here must
				' match the property name exactly, or data-binding listeners will not refresh.
				Me.SendPropertyChanged("SEQ_ID")
				Me.OnSEQ_IDChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Declared NOT NULL with CanBeNull false, so the row cannot be inserted while this is Nothing.
	''' Text longer than 50 characters does not fit the column, and the setter checks neither
	''' condition. VarChar is a non-Unicode type, so which characters survive storage depends on the
	''' column's collation code page.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEI_KANJI", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property SEI_KANJI() As String
		Get
			Return Me._SEI_KANJI
		End Get
		Set
			' The Shared String.Equals accepts Nothing on either side, so this check cannot throw.
			' Nothing against Nothing counts as equal and is skipped, while Nothing against an
			' empty string counts as a change. For example, assigning "" to a freshly constructed
			' instance fires both events. The comparison is ordinal and case-sensitive, so
			' changing "abc" to "ABC" is a change.
			If (String.Equals(Me._SEI_KANJI, value) = false) Then
				Me.OnSEI_KANJIChanging(value)
				Me.SendPropertyChanging
				Me._SEI_KANJI = value
				Me.SendPropertyChanged("SEI_KANJI")
				Me.OnSEI_KANJIChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MEI_KANJI", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property MEI_KANJI() As String
		Get
			Return Me._MEI_KANJI
		End Get
		Set
			If (String.Equals(Me._MEI_KANJI, value) = false) Then
				Me.OnMEI_KANJIChanging(value)
				Me.SendPropertyChanging
				Me._MEI_KANJI = value
				Me.SendPropertyChanged("MEI_KANJI")
				Me.OnMEI_KANJIChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEI_KANA", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property SEI_KANA() As String
		Get
			Return Me._SEI_KANA
		End Get
		Set
			If (String.Equals(Me._SEI_KANA, value) = false) Then
				Me.OnSEI_KANAChanging(value)
				Me.SendPropertyChanging
				Me._SEI_KANA = value
				Me.SendPropertyChanged("SEI_KANA")
				Me.OnSEI_KANAChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MEI_KANA", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property MEI_KANA() As String
		Get
			Return Me._MEI_KANA
		End Get
		Set
			If (String.Equals(Me._MEI_KANA, value) = false) Then
				Me.OnMEI_KANAChanging(value)
				Me.SendPropertyChanging
				Me._MEI_KANA = value
				Me.SendPropertyChanged("MEI_KANA")
				Me.OnMEI_KANAChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BIRTH_DATE", DbType:="VarChar(8) NOT NULL", CanBeNull:=false)>  _
	Public Property BIRTH_DATE() As String
		Get
			Return Me._BIRTH_DATE
		End Get
		Set
			If (String.Equals(Me._BIRTH_DATE, value) = false) Then
				Me.OnBIRTH_DATEChanging(value)
				Me.SendPropertyChanging
				Me._BIRTH_DATE = value
				Me.SendPropertyChanged("BIRTH_DATE")
				Me.OnBIRTH_DATEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column is Int NOT NULL and backed by a non-nullable Integer, so a value never assigned
	''' is stored as 0 rather than NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GENDER", DbType:="Int NOT NULL")>  _
	Public Property GENDER() As Integer
		Get
			Return Me._GENDER
		End Get
		Set
			' Value-type properties compare with = directly because neither side can be Nothing,
			' so no null handling is needed here.
			If ((Me._GENDER = value)  _
						= false) Then
				Me.OnGENDERChanging(value)
				Me.SendPropertyChanging
				Me._GENDER = value
				Me.SendPropertyChanged("GENDER")
				Me.OnGENDERChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Required text of up to 100 characters. Assigning GENDER does not fill it in, so an insert
	''' that sets only the code still needs a non-Nothing value here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GENDER_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property GENDER_TEXT() As String
		Get
			Return Me._GENDER_TEXT
		End Get
		Set
			If (String.Equals(Me._GENDER_TEXT, value) = false) Then
				Me.OnGENDER_TEXTChanging(value)
				Me.SendPropertyChanging
				Me._GENDER_TEXT = value
				Me.SendPropertyChanged("GENDER_TEXT")
				Me.OnGENDER_TEXTChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ZIP1", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
	Public Property ZIP1() As String
		Get
			Return Me._ZIP1
		End Get
		Set
			If (String.Equals(Me._ZIP1, value) = false) Then
				Me.OnZIP1Changing(value)
				Me.SendPropertyChanging
				Me._ZIP1 = value
				Me.SendPropertyChanged("ZIP1")
				Me.OnZIP1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ZIP2", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
	Public Property ZIP2() As String
		Get
			Return Me._ZIP2
		End Get
		Set
			If (String.Equals(Me._ZIP2, value) = false) Then
				Me.OnZIP2Changing(value)
				Me.SendPropertyChanging
				Me._ZIP2 = value
				Me.SendPropertyChanged("ZIP2")
				Me.OnZIP2Changed
			End If
		End Set
	End Property
	
	''' <summary>
	''' ADDRESS1 through ADDRESS3 are required columns, sized 60, 60 and 80 characters. An empty
	''' string satisfies NOT NULL, but Nothing does not.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS1", DbType:="VarChar(60) NOT NULL", CanBeNull:=false)>  _
	Public Property ADDRESS1() As String
		Get
			Return Me._ADDRESS1
		End Get
		Set
			If (String.Equals(Me._ADDRESS1, value) = false) Then
				Me.OnADDRESS1Changing(value)
				Me.SendPropertyChanging
				Me._ADDRESS1 = value
				Me.SendPropertyChanged("ADDRESS1")
				Me.OnADDRESS1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS2", DbType:="VarChar(60) NOT NULL", CanBeNull:=false)>  _
	Public Property ADDRESS2() As String
		Get
			Return Me._ADDRESS2
		End Get
		Set
			If (String.Equals(Me._ADDRESS2, value) = false) Then
				Me.OnADDRESS2Changing(value)
				Me.SendPropertyChanging
				Me._ADDRESS2 = value
				Me.SendPropertyChanged("ADDRESS2")
				Me.OnADDRESS2Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS3", DbType:="VarChar(80) NOT NULL", CanBeNull:=false)>  _
	Public Property ADDRESS3() As String
		Get
			Return Me._ADDRESS3
		End Get
		Set
			If (String.Equals(Me._ADDRESS3, value) = false) Then
				Me.OnADDRESS3Changing(value)
				Me.SendPropertyChanging
				Me._ADDRESS3 = value
				Me.SendPropertyChanged("ADDRESS3")
				Me.OnADDRESS3Changed
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike the three address lines before it, this column omits NOT NULL and leaves CanBeNull at
	''' its default of true, so Nothing is stored as NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS4", DbType:="VarChar(80)")>  _
	Public Property ADDRESS4() As String
		Get
			Return Me._ADDRESS4
		End Get
		Set
			If (String.Equals(Me._ADDRESS4, value) = false) Then
				Me.OnADDRESS4Changing(value)
				Me.SendPropertyChanging
				Me._ADDRESS4 = value
				Me.SendPropertyChanged("ADDRESS4")
				Me.OnADDRESS4Changed
			End If
		End Set
	End Property
	
	''' <summary>
	''' The TEL1–TEL3 and M_TEL1–M_TEL3 columns are all nullable VarChar(10). Any of them may stay
	''' Nothing on insert, and each part is compared and notified on its own.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TEL1", DbType:="VarChar(10)")>  _
	Public Property TEL1() As String
		Get
			Return Me._TEL1
		End Get
		Set
			If (String.Equals(Me._TEL1, value) = false) Then
				Me.OnTEL1Changing(value)
				Me.SendPropertyChanging
				Me._TEL1 = value
				Me.SendPropertyChanged("TEL1")
				Me.OnTEL1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TEL2", DbType:="VarChar(10)")>  _
	Public Property TEL2() As String
		Get
			Return Me._TEL2
		End Get
		Set
			If (String.Equals(Me._TEL2, value) = false) Then
				Me.OnTEL2Changing(value)
				Me.SendPropertyChanging
				Me._TEL2 = value
				Me.SendPropertyChanged("TEL2")
				Me.OnTEL2Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TEL3", DbType:="VarChar(10)")>  _
	Public Property TEL3() As String
		Get
			Return Me._TEL3
		End Get
		Set
			If (String.Equals(Me._TEL3, value) = false) Then
				Me.OnTEL3Changing(value)
				Me.SendPropertyChanging
				Me._TEL3 = value
				Me.SendPropertyChanged("TEL3")
				Me.OnTEL3Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_M_TEL1", DbType:="VarChar(10)")>  _
	Public Property M_TEL1() As String
		Get
			Return Me._M_TEL1
		End Get
		Set
			If (String.Equals(Me._M_TEL1, value) = false) Then
				Me.OnM_TEL1Changing(value)
				Me.SendPropertyChanging
				Me._M_TEL1 = value
				Me.SendPropertyChanged("M_TEL1")
				Me.OnM_TEL1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_M_TEL2", DbType:="VarChar(10)")>  _
	Public Property M_TEL2() As String
		Get
			Return Me._M_TEL2
		End Get
		Set
			If (String.Equals(Me._M_TEL2, value) = false) Then
				Me.OnM_TEL2Changing(value)
				Me.SendPropertyChanging
				Me._M_TEL2 = value
				Me.SendPropertyChanged("M_TEL2")
				Me.OnM_TEL2Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_M_TEL3", DbType:="VarChar(10)")>  _
	Public Property M_TEL3() As String
		Get
			Return Me._M_TEL3
		End Get
		Set
			If (String.Equals(Me._M_TEL3, value) = false) Then
				Me.OnM_TEL3Changing(value)
				Me.SendPropertyChanging
				Me._M_TEL3 = value
				Me.SendPropertyChanged("M_TEL3")
				Me.OnM_TEL3Changed
			End If
		End Set
	End Property
	
	''' <summary>
	''' Required, up to 100 characters. The setter applies no format check, so any non-Nothing
	''' string is accepted here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_E_MAIL", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property E_MAIL() As String
		Get
			Return Me._E_MAIL
		End Get
		Set
			If (String.Equals(Me._E_MAIL, value) = false) Then
				Me.OnE_MAILChanging(value)
				Me.SendPropertyChanging
				Me._E_MAIL = value
				Me.SendPropertyChanged("E_MAIL")
				Me.OnE_MAILChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OCCUPATION", DbType:="Int NOT NULL")>  _
	Public Property OCCUPATION() As Integer
		Get
			Return Me._OCCUPATION
		End Get
		Set
			If ((Me._OCCUPATION = value)  _
						= false) Then
				Me.OnOCCUPATIONChanging(value)
				Me.SendPropertyChanging
				Me._OCCUPATION = value
				Me.SendPropertyChanged("OCCUPATION")
				Me.OnOCCUPATIONChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OCCUPATION_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property OCCUPATION_TEXT() As String
		Get
			Return Me._OCCUPATION_TEXT
		End Get
		Set
			If (String.Equals(Me._OCCUPATION_TEXT, value) = false) Then
				Me.OnOCCUPATION_TEXTChanging(value)
				Me.SendPropertyChanging
				Me._OCCUPATION_TEXT = value
				Me.SendPropertyChanged("OCCUPATION_TEXT")
				Me.OnOCCUPATION_TEXTChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' This property follows the same precondition as _REQUEST_DATE: the column is NOT NULL and the
	''' CLR default is outside its range.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REQUEST_DATE", DbType:="DateTime NOT NULL")>  _
	Public Property REQUEST_DATE() As Date
		Get
			Return Me._REQUEST_DATE
		End Get
		Set
			' Date equality compares ticks only and ignores Kind. For example, assigning a Utc
			' value with the same ticks as a stored Local value counts as no change and raises
			' nothing.
			If ((Me._REQUEST_DATE = value)  _
						= false) Then
				Me.OnREQUEST_DATEChanging(value)
				Me.SendPropertyChanging
				Me._REQUEST_DATE = value
				Me.SendPropertyChanged("REQUEST_DATE")
				Me.OnREQUEST_DATEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' IP_ADDRESS and SESSION_ID are nullable VarChar(100) columns, so Nothing is a valid value
	''' that is stored as NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IP_ADDRESS", DbType:="VarChar(100)")>  _
	Public Property IP_ADDRESS() As String
		Get
			Return Me._IP_ADDRESS
		End Get
		Set
			If (String.Equals(Me._IP_ADDRESS, value) = false) Then
				Me.OnIP_ADDRESSChanging(value)
				Me.SendPropertyChanging
				Me._IP_ADDRESS = value
				Me.SendPropertyChanged("IP_ADDRESS")
				Me.OnIP_ADDRESSChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SESSION_ID", DbType:="VarChar(100)")>  _
	Public Property SESSION_ID() As String
		Get
			Return Me._SESSION_ID
		End Get
		Set
			If (String.Equals(Me._SESSION_ID, value) = false) Then
				Me.OnSESSION_IDChanging(value)
				Me.SendPropertyChanging
				Me._SESSION_ID = value
				Me.SendPropertyChanged("SESSION_ID")
				Me.OnSESSION_IDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STATUS", DbType:="Int NOT NULL")>  _
	Public Property STATUS() As Integer
		Get
			Return Me._STATUS
		End Get
		Set
			If ((Me._STATUS = value)  _
						= false) Then
				Me.OnSTATUSChanging(value)
				Me.SendPropertyChanging
				Me._STATUS = value
				Me.SendPropertyChanged("STATUS")
				Me.OnSTATUSChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike GENDER_TEXT and OCCUPATION_TEXT, this text counterpart is nullable, so STATUS may
	''' carry a code while STATUS_TEXT stays Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STATUS_TEXT", DbType:="VarChar(100)")>  _
	Public Property STATUS_TEXT() As String
		Get
			Return Me._STATUS_TEXT
		End Get
		Set
			If (String.Equals(Me._STATUS_TEXT, value) = false) Then
				Me.OnSTATUS_TEXTChanging(value)
				Me.SendPropertyChanging
				Me._STATUS_TEXT = value
				Me.SendPropertyChanged("STATUS_TEXT")
				Me.OnSTATUS_TEXTChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Implements INotifyPropertyChanging. LINQ to SQL subscribes to this event on entities it
	''' tracks, to learn when one is about to be modified.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	''' <summary>
	''' Implements INotifyPropertyChanged for data binding and other listeners. It is raised once
	''' per real change, after the new value is stored.
	''' </summary>
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable, so a subclass can intercept or suppress the notification. RaiseEvent does
	''' nothing when no handler is attached, so a detached instance pays only the call.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub
	
	''' <summary>
	''' A new PropertyChangedEventArgs is allocated on every change because it carries the specific
	''' property name, unlike the shared Changing argument.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub
	
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.StatusHistory")>  _
Partial Public Class StatusHistory
	
	''' <summary>
	''' Unlike RequestData.SEQ_ID, this column is mapped as a plain Int NOT NULL without key,
	''' identity or AutoSync flags. The stored value is whatever the caller assigns, and a new
	''' instance starts at 0.
	''' </summary>
	Private _SEQ_ID As Integer
	
	Private _OLD_STATUS As Integer
	
	Private _OLD_STATUS_TEXT As String
	
	Private _NEW_STATUS As Integer
	
	Private _NEW_STATUS_TEXT As String
	
	''' <summary>
	''' Largest text column in the file at 1024 characters, and still required. An empty string is
	''' accepted, Nothing is not.
	''' </summary>
	Private _COMMENT As String
	
	Private _CREATE_DATE As Date
	
	Private _OPERATOR_ID As String
	
#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnSEQ_IDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSEQ_IDChanged()
    End Sub
    Partial Private Sub OnOLD_STATUSChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnOLD_STATUSChanged()
    End Sub
    Partial Private Sub OnOLD_STATUS_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOLD_STATUS_TEXTChanged()
    End Sub
    Partial Private Sub OnNEW_STATUSChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnNEW_STATUSChanged()
    End Sub
    Partial Private Sub OnNEW_STATUS_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnNEW_STATUS_TEXTChanged()
    End Sub
    Partial Private Sub OnCOMMENTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnCOMMENTChanged()
    End Sub
    Partial Private Sub OnCREATE_DATEChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnCREATE_DATEChanged()
    End Sub
    Partial Private Sub OnOPERATOR_IDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOPERATOR_IDChanged()
    End Sub
#End Region
	
	''' <summary>
	''' Runs for instances created in code and for rows LINQ to SQL materializes. OnCreated sees
	''' defaults only, because column values are written to the Storage fields afterwards.
	''' </summary>
	Public Sub New()
		MyBase.New
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEQ_ID", DbType:="Int NOT NULL")>  _
	Public Property SEQ_ID() As Integer
		Get
			Return Me._SEQ_ID
		End Get
		Set
			' Setters in this class keep the equality guard and the partial hooks, but raise no
			' change events because the class does not implement the notification interfaces. A
			' DataContext has to detect edits to these objects by comparing against original
			' values it keeps itself.
			If ((Me._SEQ_ID = value)  _
						= false) Then
				' With no Changing event, this hook is the only point at which the old value and
				' the proposed value can both be seen. _SEQ_ID still holds the old one while it
				' runs.
				Me.OnSEQ_IDChanging(value)
				Me._SEQ_ID = value
				Me.OnSEQ_IDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OLD_STATUS", DbType:="Int NOT NULL")>  _
	Public Property OLD_STATUS() As Integer
		Get
			Return Me._OLD_STATUS
		End Get
		Set
			If ((Me._OLD_STATUS = value)  _
						= false) Then
				Me.OnOLD_STATUSChanging(value)
				Me._OLD_STATUS = value
				Me.OnOLD_STATUSChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' OLD_STATUS_TEXT and NEW_STATUS_TEXT are required VarChar(100) columns. They are set
	''' independently of the integer OLD_STATUS and NEW_STATUS, and nothing here keeps each pair
	''' consistent.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OLD_STATUS_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property OLD_STATUS_TEXT() As String
		Get
			Return Me._OLD_STATUS_TEXT
		End Get
		Set
			If (String.Equals(Me._OLD_STATUS_TEXT, value) = false) Then
				Me.OnOLD_STATUS_TEXTChanging(value)
				Me._OLD_STATUS_TEXT = value
				Me.OnOLD_STATUS_TEXTChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NEW_STATUS", DbType:="Int NOT NULL")>  _
	Public Property NEW_STATUS() As Integer
		Get
			Return Me._NEW_STATUS
		End Get
		Set
			If ((Me._NEW_STATUS = value)  _
						= false) Then
				Me.OnNEW_STATUSChanging(value)
				Me._NEW_STATUS = value
				Me.OnNEW_STATUSChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NEW_STATUS_TEXT", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property NEW_STATUS_TEXT() As String
		Get
			Return Me._NEW_STATUS_TEXT
		End Get
		Set
			If (String.Equals(Me._NEW_STATUS_TEXT, value) = false) Then
				Me.OnNEW_STATUS_TEXTChanging(value)
				Me._NEW_STATUS_TEXT = value
				Me.OnNEW_STATUS_TEXTChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMENT", DbType:="VarChar(1024) NOT NULL", CanBeNull:=false)>  _
	Public Property COMMENT() As String
		Get
			Return Me._COMMENT
		End Get
		Set
			If (String.Equals(Me._COMMENT, value) = false) Then
				Me.OnCOMMENTChanging(value)
				Me._COMMENT = value
				Me.OnCOMMENTChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_DATE", DbType:="DateTime NOT NULL")>  _
	Public Property CREATE_DATE() As Date
		Get
			Return Me._CREATE_DATE
		End Get
		Set
			' CREATE_DATE defaults to Date.MinValue like the other non-nullable dates, so it must
			' be assigned before insert into the DateTime NOT NULL column.
			If ((Me._CREATE_DATE = value)  _
						= false) Then
				Me.OnCREATE_DATEChanging(value)
				Me._CREATE_DATE = value
				Me.OnCREATE_DATEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Required VarChar(50), the same declared type as MstUser's OPERATOR_ID key. The mapping here
	''' declares no association between the two.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property OPERATOR_ID() As String
		Get
			Return Me._OPERATOR_ID
		End Get
		Set
			If (String.Equals(Me._OPERATOR_ID, value) = false) Then
				Me.OnOPERATOR_IDChanging(value)
				Me._OPERATOR_ID = value
				Me.OnOPERATOR_IDChanged
			End If
		End Set
	End Property
	
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.MstUser")>  _
Partial Public Class MstUser
    Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A second, separate shared argument instance with an empty name, used the same way as
	''' RequestData's: every PropertyChanging raised by any MstUser reuses it.
	''' </summary>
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
	
#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnOPERATOR_IDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOPERATOR_IDChanged()
    End Sub
    Partial Private Sub OnENCRYPTED_PASSWORDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnENCRYPTED_PASSWORDChanged()
    End Sub
    Partial Private Sub OnOPERATOR_NAMEChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOPERATOR_NAMEChanged()
    End Sub
    Partial Private Sub OnROLEChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnROLEChanged()
    End Sub
    Partial Private Sub OnROLE_TEXTChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnROLE_TEXTChanged()
    End Sub
    Partial Private Sub OnLAST_PASSWORD_CHANGEChanging(ByVal value As System.Nullable(Of Date))
    End Sub
    Partial Private Sub OnLAST_PASSWORD_CHANGEChanged()
    End Sub
    Partial Private Sub OnINITIAL_PASSWORDChanging(ByVal value As Boolean)
    End Sub
    Partial Private Sub OnINITIAL_PASSWORDChanged()
    End Sub
    Partial Private Sub OnLOCKChanging(ByVal value As Boolean)
    End Sub
    Partial Private Sub OnLOCKChanged()
    End Sub
    Partial Private Sub OnFAILED_COUNTChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnFAILED_COUNTChanged()
    End Sub
    Partial Private Sub OnLAST_LOGIN_DATEChanging(ByVal value As System.Nullable(Of Date))
    End Sub
    Partial Private Sub OnLAST_LOGIN_DATEChanged()
    End Sub
    Partial Private Sub OnLAST_LOGIN_DATE2Changing(ByVal value As System.Nullable(Of Date))
    End Sub
    Partial Private Sub OnLAST_LOGIN_DATE2Changed()
    End Sub
    Partial Private Sub OnDATE_CREATEDChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDATE_CREATEDChanged()
    End Sub
    Partial Private Sub OnDISABLEDChanging(ByVal value As Boolean)
    End Sub
    Partial Private Sub OnDISABLEDChanged()
    End Sub
#End Region
	
	Public Sub New()
		MyBase.New
		OnCreated
	End Sub
	
	''' <summary>
	''' String primary key that the database does not generate, so the caller must supply it before
	''' insert. LINQ to SQL uses it to identify the entity in its cache and does not allow the key
	''' of an already-tracked entity to be changed.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OPERATOR_ID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property OPERATOR_ID() As String
		Get
			Return Me._OPERATOR_ID
		End Get
		Set
			If (String.Equals(Me._OPERATOR_ID, value) = false) Then
				Me.OnOPERATOR_IDChanging(value)
				Me.SendPropertyChanging
				Me._OPERATOR_ID = value
				Me.SendPropertyChanged("OPERATOR_ID")
				Me.OnOPERATOR_IDChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stores exactly the string the caller assigns; this setter performs no transformation. The
	''' value must be non-Nothing and fit within 255 characters.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ENCRYPTED_PASSWORD", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property ENCRYPTED_PASSWORD() As String
		Get
			Return Me._ENCRYPTED_PASSWORD
		End Get
		Set
			If (String.Equals(Me._ENCRYPTED_PASSWORD, value) = false) Then
				Me.OnENCRYPTED_PASSWORDChanging(value)
				Me.SendPropertyChanging
				Me._ENCRYPTED_PASSWORD = value
				Me.SendPropertyChanged("ENCRYPTED_PASSWORD")
				Me.OnENCRYPTED_PASSWORDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OPERATOR_NAME", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property OPERATOR_NAME() As String
		Get
			Return Me._OPERATOR_NAME
		End Get
		Set
			If (String.Equals(Me._OPERATOR_NAME, value) = false) Then
				Me.OnOPERATOR_NAMEChanging(value)
				Me.SendPropertyChanging
				Me._OPERATOR_NAME = value
				Me.SendPropertyChanged("OPERATOR_NAME")
				Me.OnOPERATOR_NAMEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' ROLE and ROLE_TEXT are both required and are set independently. Changing ROLE leaves
	''' ROLE_TEXT as it was unless the caller updates it too.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ROLE", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property ROLE() As String
		Get
			Return Me._ROLE
		End Get
		Set
			If (String.Equals(Me._ROLE, value) = false) Then
				Me.OnROLEChanging(value)
				Me.SendPropertyChanging
				Me._ROLE = value
				Me.SendPropertyChanged("ROLE")
				Me.OnROLEChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ROLE_TEXT", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)>  _
	Public Property ROLE_TEXT() As String
		Get
			Return Me._ROLE_TEXT
		End Get
		Set
			If (String.Equals(Me._ROLE_TEXT, value) = false) Then
				Me.OnROLE_TEXTChanging(value)
				Me.SendPropertyChanging
				Me._ROLE_TEXT = value
				Me.SendPropertyChanged("ROLE_TEXT")
				Me.OnROLE_TEXTChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable DateTime column: Nothing maps to SQL NULL, and a Date maps to a stored value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LAST_PASSWORD_CHANGE", DbType:="DateTime")>  _
	Public Property LAST_PASSWORD_CHANGE() As System.Nullable(Of Date)
		Get
			Return Me._LAST_PASSWORD_CHANGE
		End Get
		Set
			' Nullable equality uses Equals because VB's = on nullables yields Nothing when either
			' side is Nothing, and an If treats that as False. With =, a change from Nothing to a
			' date would be silently skipped. Equals instead returns True only when both are
			' Nothing or both hold the same ticks, so Nothing to a date, or a date to Nothing,
			' counts as a change.
			If (Me._LAST_PASSWORD_CHANGE.Equals(value) = false) Then
				Me.OnLAST_PASSWORD_CHANGEChanging(value)
				Me.SendPropertyChanging
				Me._LAST_PASSWORD_CHANGE = value
				Me.SendPropertyChanged("LAST_PASSWORD_CHANGE")
				Me.OnLAST_PASSWORD_CHANGEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Bit NOT NULL maps to Boolean, whose default is False, so an unassigned flag is stored as 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INITIAL_PASSWORD", DbType:="Bit NOT NULL")>  _
	Public Property INITIAL_PASSWORD() As Boolean
		Get
			Return Me._INITIAL_PASSWORD
		End Get
		Set
			If ((Me._INITIAL_PASSWORD = value)  _
						= false) Then
				Me.OnINITIAL_PASSWORDChanging(value)
				Me.SendPropertyChanging
				Me._INITIAL_PASSWORD = value
				Me.SendPropertyChanged("INITIAL_PASSWORD")
				Me.OnINITIAL_PASSWORDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LOCK", DbType:="Bit NOT NULL")>  _
	Public Property LOCK() As Boolean
		Get
			Return Me._LOCK
		End Get
		Set
			' A Boolean guard means that writing True over True is skipped, while toggling in
			' either direction raises both events.
			If ((Me._LOCK = value)  _
						= false) Then
				Me.OnLOCKChanging(value)
				Me.SendPropertyChanging
				Me._LOCK = value
				Me.SendPropertyChanged("LOCK")
				Me.OnLOCKChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Int NOT NULL counter. The setter accepts any Integer, including negatives, and no code here
	''' ties its value to LOCK.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FAILED_COUNT", DbType:="Int NOT NULL")>  _
	Public Property FAILED_COUNT() As Integer
		Get
			Return Me._FAILED_COUNT
		End Get
		Set
			' Because of the guard, writing the same count again, for example 0 over 0, raises
			' nothing and does not mark the user as modified.
			If ((Me._FAILED_COUNT = value)  _
						= false) Then
				Me.OnFAILED_COUNTChanging(value)
				Me.SendPropertyChanging
				Me._FAILED_COUNT = value
				Me.SendPropertyChanged("FAILED_COUNT")
				Me.OnFAILED_COUNTChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable like LAST_PASSWORD_CHANGE and compared with the same Equals rule, so Nothing is a
	''' legitimate stored state.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LAST_LOGIN_DATE", DbType:="DateTime")>  _
	Public Property LAST_LOGIN_DATE() As System.Nullable(Of Date)
		Get
			Return Me._LAST_LOGIN_DATE
		End Get
		Set
			If (Me._LAST_LOGIN_DATE.Equals(value) = false) Then
				Me.OnLAST_LOGIN_DATEChanging(value)
				Me.SendPropertyChanging
				Me._LAST_LOGIN_DATE = value
				Me.SendPropertyChanged("LAST_LOGIN_DATE")
				Me.OnLAST_LOGIN_DATEChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' A second, independent nullable DateTime handled exactly like LAST_LOGIN_DATE. Nothing in
	''' this class moves a value from one to the other.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LAST_LOGIN_DATE2", DbType:="DateTime")>  _
	Public Property LAST_LOGIN_DATE2() As System.Nullable(Of Date)
		Get
			Return Me._LAST_LOGIN_DATE2
		End Get
		Set
			If (Me._LAST_LOGIN_DATE2.Equals(value) = false) Then
				Me.OnLAST_LOGIN_DATE2Changing(value)
				Me.SendPropertyChanging
				Me._LAST_LOGIN_DATE2 = value
				Me.SendPropertyChanged("LAST_LOGIN_DATE2")
				Me.OnLAST_LOGIN_DATE2Changed
			End If
		End Set
	End Property
	
	''' <summary>
	''' Non-nullable Date: unlike the three nullable dates above, it starts at Date.MinValue and
	''' must be assigned before insert into its DateTime NOT NULL column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATE_CREATED", DbType:="DateTime NOT NULL")>  _
	Public Property DATE_CREATED() As Date
		Get
			Return Me._DATE_CREATED
		End Get
		Set
			If ((Me._DATE_CREATED = value)  _
						= false) Then
				Me.OnDATE_CREATEDChanging(value)
				Me.SendPropertyChanging
				Me._DATE_CREATED = value
				Me.SendPropertyChanged("DATE_CREATED")
				Me.OnDATE_CREATEDChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' A separate Bit NOT NULL flag from LOCK. Setting either one does not affect the other.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DISABLED", DbType:="Bit NOT NULL")>  _
	Public Property DISABLED() As Boolean
		Get
			Return Me._DISABLED
		End Get
		Set
			If ((Me._DISABLED = value)  _
						= false) Then
				Me.OnDISABLEDChanging(value)
				Me.SendPropertyChanging
				Me._DISABLED = value
				Me.SendPropertyChanged("DISABLED")
				Me.OnDISABLEDChanged
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised with the shared empty-name argument, so a subscribed tracker learns only that this
	''' user is about to change, not which column. Overridable, as in RequestData.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub
	
	''' <summary>
	''' Raised after the field is written, with the real property name. RaiseEvent skips the call
	''' when nothing is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub
	
End Class
