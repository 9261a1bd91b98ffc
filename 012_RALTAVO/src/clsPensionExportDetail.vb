' Holds one line of a pension export layout as plain fields. It points to its definition
' (FKPensionExport, matching clsPensionExport.PKPensionExport), to a field (FKPensionExportField,
' matching clsPensionExportField.PKPensionExportField) and to a group (FKPensionExportGroup,
' matching clsPensionExportGroup.PKPensionExportGroup). None of these links is checked here, and
' clsPensionExportDetails.Add creates the objects.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportDetail")> Public Class clsPensionExportDetail
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportDetail"
	
	Private mlngPKPensionExportDetail As Long
	Private mlngFKPensionExport As Long
	Private mlngFKPensionExportField As Long
	''' <summary>
	''' ColumnName and DefaultValue are kept as given, with no check against the field the row
	''' points to.
	''' </summary>
	Private mstrColumnName As String
	Private mstrDefaultValue As String
	''' <summary>
	''' RowOrder is a raw Long; this class does not sort by it or keep it unique.
	''' </summary>
	Private mlngRowOrder As Long
	''' <summary>
	''' RowTypeEnum holds a plain Long, and nothing limits it to defined values.
	''' </summary>
	Private mlngRowTypeEnum As Long
	Private mlngFKPensionExportGroup As Long
	''' <summary>
	''' Inside this class the Format property hides the Microsoft.VisualBasic Format function, so
	''' code added here must qualify that function to call it.
	''' </summary>
	Private mstrFormat As String
	
	Public Property PKPensionExportDetail() As Long
		Get 
			PKPensionExportDetail = mlngPKPensionExportDetail
		End Get
		Set(ByVal Value As Long)
			mlngPKPensionExportDetail = Value
		End Set
	End Property
	
	Public Property FKPensionExport() As Long
		Get 
			FKPensionExport = mlngFKPensionExport
		End Get
		Set(ByVal Value As Long)
			mlngFKPensionExport = Value
		End Set
	End Property
	
	Public Property FKPensionExportField() As Long
		Get 
			FKPensionExportField = mlngFKPensionExportField
		End Get
		Set(ByVal Value As Long)
			mlngFKPensionExportField = Value
		End Set
	End Property
	
	Public Property ColumnName() As String
		Get 
			ColumnName = mstrColumnName
		End Get
		Set(ByVal Value As String)
			mstrColumnName = Value
		End Set
	End Property
	
	Public Property DefaultValue() As String
		Get 
			DefaultValue = mstrDefaultValue
		End Get
		Set(ByVal Value As String)
			mstrDefaultValue = Value
		End Set
	End Property
	
	Public Property RowOrder() As Long
		Get 
			RowOrder = mlngRowOrder
		End Get
		Set(ByVal Value As Long)
			mlngRowOrder = Value
		End Set
	End Property
	
	Public Property RowTypeEnum() As Long
		Get 
			RowTypeEnum = mlngRowTypeEnum
		End Get
		Set(ByVal Value As Long)
			mlngRowTypeEnum = Value
		End Set
	End Property
	
	Public Property FKPensionExportGroup() As Long
		Get 
			FKPensionExportGroup = mlngFKPensionExportGroup
		End Get
		Set(ByVal Value As Long)
			mlngFKPensionExportGroup = Value
		End Set
	End Property
	
	Public Property Format() As String
		Get 
			Format = mstrFormat
		End Get
		Set(ByVal Value As String)
			mstrFormat = Value
		End Set
	End Property
End Class
