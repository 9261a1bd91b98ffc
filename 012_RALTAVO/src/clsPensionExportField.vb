' Describes one field that pension exports can use: its table and column name, descriptions,
' ordering, section, category, group and format. Every property is a plain read or write of its
' own field. clsPensionExportDetail rows refer to a field by FKPensionExportField, and
' clsPensionExportFields.Add creates these objects.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportField")> Public Class clsPensionExportField
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportField"
	
	Private mlngPKPensionExportField As Long
	Private mstrFieldDescription As String
	''' <summary>
	''' Table and FieldName are stored as given, and nothing here checks that the table or column
	''' exists.
	''' </summary>
	Private mstrFieldName As String
	Private mstrTable As String
	''' <summary>
	''' FieldOrder is a raw Long; ordering by it, if any, happens in the caller.
	''' </summary>
	Private mlngFieldOrder As Long
	''' <summary>
	''' Section, Category and Group are raw Long codes with no range checks; Group here is a number,
	''' not a reference to a clsPensionExportGroup object.
	''' </summary>
	Private mlngSection As Long
	Private mlngCategory As Long
	Private mlngGroup As Long
	''' <summary>
	''' Inside this class the Format property hides the Microsoft.VisualBasic Format function, so
	''' code added here must qualify that function to call it.
	''' </summary>
	Private mstrFormat As String
	Private mstrFieldLongDescription As String
	
	Public Property PKPensionExportField() As Long
		Get 
			PKPensionExportField = mlngPKPensionExportField
		End Get
		Set(ByVal Value As Long)
			mlngPKPensionExportField = Value
		End Set
	End Property
	
	Public Property FieldDescription() As String
		Get 
			FieldDescription = mstrFieldDescription
		End Get
		Set(ByVal Value As String)
			mstrFieldDescription = Value
		End Set
	End Property
	
	Public Property FieldName() As String
		Get 
			FieldName = mstrFieldName
		End Get
		Set(ByVal Value As String)
			mstrFieldName = Value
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
	
	Public Property FieldOrder() As Long
		Get 
			FieldOrder = mlngFieldOrder
		End Get
		Set(ByVal Value As Long)
			mlngFieldOrder = Value
		End Set
	End Property
	
	Public Property Section() As Long
		Get 
			Section = mlngSection
		End Get
		Set(ByVal Value As Long)
			mlngSection = Value
		End Set
	End Property
	
	Public Property Category() As Long
		Get 
			Category = mlngCategory
		End Get
		Set(ByVal Value As Long)
			mlngCategory = Value
		End Set
	End Property
	
	Public Property Group() As Long
		Get 
			Group = mlngGroup
		End Get
		Set(ByVal Value As Long)
			mlngGroup = Value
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
	
	Public Property FieldLongDescription() As String
		Get 
			FieldLongDescription = mstrFieldLongDescription
		End Get
		Set(ByVal Value As String)
			mstrFieldLongDescription = Value
		End Set
	End Property
End Class
