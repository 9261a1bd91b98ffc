' Holds one sender lookup entry: an Integer key, an Integer sort position and the sender text. The
' properties read and write their fields directly with no checks, so a new instance has 0, 0 and
' Nothing until the caller sets them.
Imports System.Data.SqlClient

<System.Runtime.InteropServices.ProgId("clsLUSender_NET.clsLUSender")> _
Public Class clsLUSender
	
	Private Const mstr_MODULE_NAME As String = "clsLUSender"
	
	Private mlngPKLUSender As Integer
	Private mlngSortOrder As Integer
	Private mstrSender As String
	
	Public Property PKLUSender() As Integer
		Get
			PKLUSender = mlngPKLUSender
		End Get
		Set(ByVal earg As Integer)
			mlngPKLUSender = earg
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
	
	Public Property Sender() As String
		Get
			Sender = mstrSender
		End Get
		Set(ByVal YYvalue As String)
			mstrSender = YYvalue
		End Set
	End Property
End Class
