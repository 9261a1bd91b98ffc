' Holds one tax district record as three read/write properties that store values as given, with no
' checks.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTaxDistrict_NET.clsTaxDistrict")> Public Class clsTaxDistrict
	Private Const mstr_MODULE_NAME As String = "clsTaxDistrict"
	''' <summary>
	''' The Integer key reads 0 and both strings read Nothing until a caller assigns them.
	''' </summary>
	Private mlngPKTaxDistrict As Integer
	Private mstrTaxDistrict As String
	Private mstrDescription As String
	
	Public Property PKTaxDistrict() As Integer
		Get
			PKTaxDistrict = mlngPKTaxDistrict
		End Get
		Set(ByVal Value As Integer)
			mlngPKTaxDistrict = Value
		End Set
	End Property
	
	Public Property TaxDistrict() As String
		Get
			TaxDistrict = mstrTaxDistrict
		End Get
		Set(ByVal Value As String)
			mstrTaxDistrict = Value
		End Set
	End Property
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
End Class
