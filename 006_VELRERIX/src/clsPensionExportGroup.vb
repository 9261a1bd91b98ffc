''' <summary>
''' Holds one export row group as a key, a group text and an order number; clsPensionExportGroups in
''' this document creates each instance through its Add. Its properties read and write private
''' fields with no checks or side effects.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExportGroup")> Public Class clsPensionExportGroup
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportGroup"
	
	
	Private mlngPKPensionExportGroup As Long
	Private mstrRowGroup As String
	Private mlngRowOrder As Long
	
	
	Property PKPensionExportGroup() As Long
		Get 
			PKPensionExportGroup = mlngPKPensionExportGroup
		End Get
		
		Set(ByVal Value As Long)
			mlngPKPensionExportGroup = Value
		End Set
	End Property
	
	Property RowGroup() As String
		Get 
			RowGroup = mstrRowGroup
		End Get
		
		Set(ByVal Value As String)
			mstrRowGroup = Value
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
	
End Class
