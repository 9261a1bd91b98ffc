''' <summary>
''' Holds one change record: a table name, a row key, a field name, the old and new values as text,
''' and when the change happened. Each property only stores and returns its field with no checks, so
''' callers must turn old and new values of any type into strings themselves.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempQPortalUpdate")> _
Public Class clsTempQPortalUpdate
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempQPortalUpdate"
	
	'local variable(s) to hold property value(s)
	Private mlngPKTempQPortalUpdate As Long
	Private mstrTable As String
	Private mlngPrimaryKey As Long
	Private mstrField As String
	''' <summary>
	''' Old and new values are both Nothing until set, and no comparison between them is made here.
	''' </summary>
	Private mstrOldValue As String
	Private mstrNewValue As String
	''' <summary>
	''' Unset, this holds Date's default, Date.MinValue, rather than the current time; nothing here
	''' stamps the time of the change.
	''' </summary>
	Private mdtmDateChanged As Date

	Public Property PKTempQPortalUpdate() As Long
		Get
			PKTempQPortalUpdate = mlngPKTempQPortalUpdate
		End Get
		Set(ByVal lngData As Long)
			mlngPKTempQPortalUpdate = lngData
		End Set
	End Property

	Public Property Table() As String
		Get
			Table = mstrTable
		End Get
		Set(ByVal strData As String)
			mstrTable = strData
		End Set
	End Property

	Public Property PrimaryKey() As Long
		Get
			PrimaryKey = mlngPrimaryKey
		End Get
		Set(ByVal lngData As Long)
			mlngPrimaryKey = lngData
		End Set
	End Property

	Public Property Field() As String
		Get
			Field = mstrField
		End Get
		Set(ByVal strData As String)
			mstrField = strData
		End Set
	End Property

	Public Property OldValue() As String
		Get
			OldValue = mstrOldValue
		End Get
		Set(ByVal strData As String)
			mstrOldValue = strData
		End Set
	End Property

	Public Property NewValue() As String
		Get
			NewValue = mstrNewValue
		End Get
		Set(ByVal strData As String)
			mstrNewValue = strData
		End Set
	End Property

	Public Property DateChanged() As Date
		Get
			DateChanged = mdtmDateChanged
		End Get
		Set(ByVal dtmData As Date)
			mdtmDateChanged = dtmData
		End Set
	End Property

End Class
