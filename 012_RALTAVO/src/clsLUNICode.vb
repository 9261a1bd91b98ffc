' Holds one NICode lookup entry as four plain values: an Integer key, an Integer sort position, a
' modifiable flag and the code text. Each property reads or writes its own private field with no
' checks, so a new instance starts at 0, 0, False and Nothing until the caller fills it in.
Imports System.Data.SqlClient


<System.Runtime.InteropServices.ProgId("clsLUNICode_NET.clsLUNICode")> _
Public Class clsLUNICode
	
	Private Const mstr_MODULE_NAME As String = "clsLUNICode"
	
	Private mlngPKLUNICode As Integer
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	Private mstrNICode As String
	
	Public Property PKLUNICode() As Integer
		Get
			PKLUNICode = mlngPKLUNICode
		End Get
		Set(ByVal earg As Integer)
			mlngPKLUNICode = earg
		End Set
	End Property
	
	Public Property SortOrder() As Integer
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal earg As Integer)
			mlngSortOrder = earg
		End Set
	End Property
	
	Public Property Modifiable() As Boolean
		Get
			Modifiable = mblnModifiable
		End Get
		Set(ByVal earg As Boolean)
			mblnModifiable = earg
		End Set
	End Property
	
	Public Property NICode() As String
		Get
			NICode = mstrNICode
		End Get
		Set(ByVal YYvalue As String)
			mstrNICode = YYvalue
		End Set
	End Property
End Class
