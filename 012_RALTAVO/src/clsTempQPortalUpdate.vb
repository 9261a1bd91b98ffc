''' <summary>
''' Stores one change record as independent values: its own identifier, a table name, a row key, a
''' field name, the old and new values as text, and a date. Each property only reads or writes its
''' private field, with no checks, so whatever a caller sets comes back unchanged.
''' clsTempQPortalUpdates.Add creates instances of this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempQPortalUpdate")>
Public Class clsTempQPortalUpdate
	
	Private Const mstr_MODULE_NAME As String = "clsTempQPortalUpdate"
	''' <summary>
	''' Long here is 64-bit, unlike the Integer keys in the other record classes.
	''' </summary>
	Private mlngPKTempQPortalUpdate As Long
	Private mstrTable As String
	Private mlngPrimaryKey As Long
	Private mstrField As String
	''' <summary>
	''' The old and new values are plain strings, so numbers or dates must be turned into text
	''' before they are set and parsed back when read.
	''' </summary>
	Private mstrOldValue As String
	Private mstrNewValue As String
	''' <summary>
	''' Until it is set, this holds Date.MinValue, the default for a Date, not Nothing.
	''' </summary>
	Private mdtmDateChanged As Date
	
	Public Property PKTempQPortalUpdate() As Long
		Get
			PKTempQPortalUpdate = mlngPKTempQPortalUpdate
		End Get
		Set(ByVal Value As Long)
			mlngPKTempQPortalUpdate = Value
		End Set
	End Property
	
	Public Property Table() As String
		Get
			Table = mstrTable
		End Get
		Set(ByVal Value As String)
			mstrTable = Value
		End Set
	End Property
	
	Public Property PrimaryKey() As Long
		Get
			PrimaryKey = mlngPrimaryKey
		End Get
		Set(ByVal Value As Long)
			mlngPrimaryKey = Value
		End Set
	End Property
	
	Public Property Field() As String
		Get
			Field = mstrField
		End Get
		Set(ByVal Value As String)
			mstrField = Value
		End Set
	End Property
	
	Public Property OldValue() As String
		Get
			OldValue = mstrOldValue
		End Get
		Set(ByVal Value As String)
			mstrOldValue = Value
		End Set
	End Property
	
	Public Property NewValue() As String
		Get
			NewValue = mstrNewValue
		End Get
		Set(ByVal Value As String)
			mstrNewValue = Value
		End Set
	End Property
	
	Public Property DateChanged() As Date
		Get
			DateChanged = mdtmDateChanged
		End Get
		Set(ByVal Value As Date)
			mdtmDateChanged = Value
		End Set
	End Property
End Class
