''' <summary>
''' Holds one available export field as plain settable values; clsPensionExportFields in this
''' document creates each instance through its Add. Each property reads or writes its own private
''' field with no validation or side effects, and unset values keep 0 or Nothing.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportField")> Public Class clsPensionExportField
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportField"
	
	
	Private mlngPKPensionExportField As Long
	''' <summary>
	''' FieldDescription and FieldLongDescription are independent strings, and neither is derived
	''' from or limited by the other.
	''' </summary>
	Private mstrFieldDescription As String
	Private mstrFieldName As String
	Private mstrTable As String
	''' <summary>
	''' FieldOrder, Section, Category and Group are plain Longs with no range checks, so zero and
	''' negative values are stored as given.
	''' </summary>
	Private mlngFieldOrder As Long
	Private mlngSection As Long
	Private mlngCategory As Long
	Private mlngGroup As Long
	Private mstrFormat As String
	Private mstrFieldLongDescription As String
	
	
	Property PKPensionExportField() As Long
		Get 
			PKPensionExportField = mlngPKPensionExportField
		End Get
		
		Set(ByVal Value As Long)
			mlngPKPensionExportField = Value
		End Set
	End Property
	
	
	
	Property FieldDescription() As String
		Get 
			FieldDescription = mstrFieldDescription
		End Get
		
		Set(ByVal Value As String)
			mstrFieldDescription = Value
		End Set
	End Property
	
	
	
	Property FieldName() As String
		Get 
			FieldName = mstrFieldName
		End Get
		
		Set(ByVal Value As String)
			mstrFieldName = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Declared with brackets as an escaped identifier, but callers still refer to it as Table
	''' without brackets.
	''' </summary>
	Property [Table]() As String
		Get 
			[Table] = mstrTable
		End Get
		
		Set(ByVal Value As String)
			mstrTable = Value
		End Set
	End Property
	
	
	
	Property FieldOrder() As Long
		Get 
			FieldOrder = mlngFieldOrder
		End Get
		
		Set(ByVal Value As Long)
			mlngFieldOrder = Value
		End Set
	End Property
	
	
	
	Property Section() As Long
		Get 
			Section = mlngSection
		End Get
		
		Set(ByVal Value As Long)
			mlngSection = Value
		End Set
	End Property
	
	
	
	Property Category() As Long
		Get 
			Category = mlngCategory
		End Get
		
		Set(ByVal Value As Long)
			mlngCategory = Value
		End Set
	End Property
	
	
	
	Property Group() As Long
		Get 
			Group = mlngGroup
		End Get
		
		Set(ByVal Value As Long)
			mlngGroup = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Held as free text, and this class does not parse or check the format string.
	''' </summary>
	Property Format() As String
		Get 
			Format = mstrFormat
		End Get
		
		Set(ByVal Value As String)
			mstrFormat = Value
		End Set
	End Property
	
	
	
	Property FieldLongDescription() As String
		Get 
			FieldLongDescription = mstrFieldLongDescription
		End Get
		
		Set(ByVal Value As String)
			mstrFieldLongDescription = Value
		End Set
	End Property
	
End Class
