''' <summary>
''' Holds one detail row of an export definition; clsPensionExportDetails in this document creates
''' each instance through its Add. Every property is a direct read and write of its private field
''' with no checks, so values come back unchanged and unset ones stay 0 or Nothing.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportDetail")> Public Class clsPensionExportDetail
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportDetail"
	
	
	Private mlngPKPensionExportDetail As Long
	''' <summary>
	''' This and the two other FK fields hold Long keys named after the primary-key properties of
	''' clsPensionExport, clsPensionExportField and clsPensionExportGroup, and nothing in this class
	''' checks that a matching object exists.
	''' </summary>
	Private mlngFKPensionExport As Long
	Private mlngFKPensionExportField As Long
	Private mstrColumnName As String
	Private mstrDefaultValue As String
	Private mlngRowOrder As Long
	''' <summary>
	''' Held as a plain Long rather than an Enum type, so any number is accepted.
	''' </summary>
	Private mlngRowTypeEnum As Long
	Private mlngFKPensionExportGroup As Long
	Private mstrFormat As String
	
	
	Property PKPensionExportDetail() As Long
		Get 
			PKPensionExportDetail = mlngPKPensionExportDetail
		End Get
		
		Set(ByVal Value As Long)
			mlngPKPensionExportDetail = Value
		End Set
	End Property
	
	
	
	Property FKPensionExport() As Long
		Get 
			FKPensionExport = mlngFKPensionExport
		End Get
		
		Set(ByVal Value As Long)
			mlngFKPensionExport = Value
		End Set
	End Property
	
	
	
	Property FKPensionExportField() As Long
		Get 
			FKPensionExportField = mlngFKPensionExportField
		End Get
		
		Set(ByVal Value As Long)
			mlngFKPensionExportField = Value
		End Set
	End Property
	
	Property ColumnName() As String
		Get 
			ColumnName = mstrColumnName
		End Get
		
		Set(ByVal Value As String)
			mstrColumnName = Value
		End Set
	End Property
	
	
	
	Property DefaultValue() As String
		Get 
			DefaultValue = mstrDefaultValue
		End Get
		
		Set(ByVal Value As String)
			mstrDefaultValue = Value
		End Set
	End Property
	
	
	
	Property RowOrder() As Long
		Get 
			RowOrder = mlngRowOrder
		End Get
		
		Set(ByVal Value As Long)
			mlngRowOrder = Value
		End Set
	End Property
	
	
	
	Property RowTypeEnum() As Long
		Get 
			RowTypeEnum = mlngRowTypeEnum
		End Get
		
		Set(ByVal Value As Long)
			mlngRowTypeEnum = Value
		End Set
	End Property
	
	
	
	Property FKPensionExportGroup() As Long
		Get 
			FKPensionExportGroup = mlngFKPensionExportGroup
		End Get
		
		Set(ByVal Value As Long)
			mlngFKPensionExportGroup = Value
		End Set
	End Property
	
	
	
	Property Format() As String
		Get 
			Format = mstrFormat
		End Get
		
		Set(ByVal Value As String)
			mstrFormat = Value
		End Set
	End Property
End Class
