Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Plain holder for one order row. Every property stores and returns its value as given, with no
''' checks or side effects.
''' </summary>
<ProgId("clsLUAEO_NET.clsLUAEO")> _
Public Class clsLUAEO
	Private Const mstr_MODULE_NAME As String = "clsLUAEO"

	Private mlngPKLUAEO As Integer
	Private mlngSortOrder As Integer
	''' <summary>
	''' Stays 0 until set. Nothing here checks that the number matches an existing issuing body.
	''' </summary>
	Private mlngFKLUAEOIssuingBody As Integer
	Private mstrDescription As String
	''' <summary>
	''' Defaults to False until set.
	''' </summary>
	Private mblnCFDeficit As Boolean

	Public Property PKLUAEO() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PKLUAEO = mlngPKLUAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUAEO = Value
		End Set
	End Property

	Public Property SortOrder() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			mlngSortOrder = Value
		End Set
	End Property

	Public Property FKLUAEOIssuingBody() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			FKLUAEOIssuingBody = mlngFKLUAEOIssuingBody
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUAEOIssuingBody = Value
		End Set
	End Property

	Public Property Description() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	Public Property CFDeficit() As Boolean
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			CFDeficit = mblnCFDeficit
		End Get
		Set(ByVal Value As Boolean)
			mblnCFDeficit = Value
		End Set
	End Property
End Class
