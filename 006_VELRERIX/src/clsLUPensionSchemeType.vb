Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One pension scheme type lookup row; every property is a plain store, with no checks between
''' them.
''' </summary>
Public Class clsLUPensionSchemeType

	''' <summary>
	''' Long is 64-bit here, wider than the Integer keys of clsLUBank.
	''' </summary>
	Private mlngPKLUPensionSchemeType As Long
	Private mlngSortOrder As Long 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrDescription As String 'local copy
	Private mblnMainPension As Boolean 'local copy
	Private mblnAdditionalPension As Boolean 'local copy
	Private mlngenm As Long 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeType"
	
	
	Public Property PKLUPensionSchemeType() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUPensionSchemeType
			PKLUPensionSchemeType = mlngPKLUPensionSchemeType
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUPensionSchemeType = 5
			mlngPKLUPensionSchemeType = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Sort values are not checked for uniqueness or gaps.
	''' </summary>
	Public Property SortOrder() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.SortOrder
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.SortOrder = 5
			mlngSortOrder = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Option Strict Off lets numbers be assigned: 0 becomes False, 5 becomes True.
	''' </summary>
	Public Property Modifiable() As Boolean
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.Modifiable
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.Modifiable = 5
			mblnModifiable = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Nothing until assigned; no length is enforced.
	''' </summary>
	Public Property Description() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.Description
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.Description = 5
			mstrDescription = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' MainPension and AdditionalPension are set independently; nothing stops both being True or
	''' both False.
	''' </summary>
	Public Property MainPension() As Boolean
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.MainPension
			MainPension = mblnMainPension
		End Get
		Set(ByVal Value As Boolean)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.MainPension = 5
			mblnMainPension = Value
		End Set
	End Property
	
	
	
	Public Property AdditionalPension() As Boolean
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.AdditionalPension
			AdditionalPension = mblnAdditionalPension
		End Get
		Set(ByVal Value As Boolean)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.AdditionalPension = 5
			mblnAdditionalPension = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Stored as given, with no range check.
	''' </summary>
	Public Property enm() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.enm
			enm = mlngenm
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.enm = 5
			mlngenm = Value
		End Set
	End Property
	
End Class
