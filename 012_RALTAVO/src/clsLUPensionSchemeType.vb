' Holds one pension scheme type lookup entry: a key, a sort position, a modifiable flag, a
' description, two pension flags and an enm value. Every property reads or writes its field as is,
' with no validation. The Long fields are 64-bit and start at 0, the Booleans at False and the
' description at Nothing.
Imports System.Data.SqlClient
Public Class clsLUPensionSchemeType
	
	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeType"
	
	Private mlngPKLUPensionSchemeType As Long
	Private mlngSortOrder As Long
	Private mblnModifiable As Boolean
	Private mstrDescription As String
	''' <summary>
	''' MainPension and AdditionalPension are stored separately, and nothing here stops both being
	''' True or both being False.
	''' </summary>
	Private mblnMainPension As Boolean
	Private mblnAdditionalPension As Boolean
	Private mlngenm As Long
	
	Public Property PKLUPensionSchemeType() As Long
		Get
			PKLUPensionSchemeType = mlngPKLUPensionSchemeType
		End Get
		Set(ByVal Value As Long)
			mlngPKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property SortOrder() As Long
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Long)
			mlngSortOrder = Value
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
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property MainPension() As Boolean
		Get
			MainPension = mblnMainPension
		End Get
		Set(ByVal Value As Boolean)
			mblnMainPension = Value
		End Set
	End Property
	
	Public Property AdditionalPension() As Boolean
		Get
			AdditionalPension = mblnAdditionalPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAdditionalPension = Value
		End Set
	End Property
	
	Public Property enm() As Long
		Get
			enm = mlngenm
		End Get
		Set(ByVal Value As Long)
			mlngenm = Value
		End Set
	End Property
End Class
