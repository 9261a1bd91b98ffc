' Holds one pension export row group as a key, a group label and a row order, each a plain stored
' value; clsPensionExportDetail rows point to a group through FKPensionExportGroup.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportGroup")> Public Class clsPensionExportGroup
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportGroup"
	
	Private mlngPKPensionExportGroup As Long
	Private mstrRowGroup As String
	''' <summary>
	''' RowOrder is a raw Long; nothing here sorts groups by it or keeps it unique.
	''' </summary>
	Private mlngRowOrder As Long
	
	Public Property PKPensionExportGroup() As Long
		Get 
			PKPensionExportGroup = mlngPKPensionExportGroup
		End Get
		Set(ByVal Value As Long)
			mlngPKPensionExportGroup = Value
		End Set
	End Property
	
	Public Property RowGroup() As String
		Get 
			RowGroup = mstrRowGroup
		End Get
		Set(ByVal Value As String)
			mstrRowGroup = Value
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
End Class
