' Holds one tax year lookup entry: an Integer key, an Integer sort position, a modifiable flag and
' the tax year as text. Each property passes its value straight to or from its field. Since
' TaxYear is a String, any text is kept without parsing or checking.
Imports System.Data.SqlClient

<System.Runtime.InteropServices.ProgId("clsLUTaxYear_NET.clsLUTaxYear")> _
Public Class clsLUTaxYear
	
	Private Const mstr_MODULE_NAME As String = "clsLUTaxYear"
	
	Private mlngPKLUTaxYear As Integer
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	Private mstrTaxYear As String
	
	Public Property PKLUTaxYear() As Integer
		Get
			PKLUTaxYear = mlngPKLUTaxYear
		End Get
		Set(ByVal earg As Integer)
			mlngPKLUTaxYear = earg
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
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property
	
	Public Property TaxYear() As String
		Get
			TaxYear = mstrTaxYear
		End Get
		Set(ByVal YYvalue As String)
			mstrTaxYear = YYvalue
		End Set
	End Property
End Class
