' Holds one title lookup row as plain values: a key, a sort position, a modifiable flag, the title
' text and a gender code. Each value sits in a private field and is read or written through its
' own property with no checks. clsLUTitles.Add creates these objects and hands them back empty for
' the caller to fill.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' ProgId sets the COM name under which the class is registered for interop.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUTitle_NET.clsLUTitle")> Public Class clsLUTitle

	Private Const mstr_MODULE_NAME As String = "clsLUTitle"

	Private mlngPKLUTitle As Integer
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	Private mstrTitle As String
	''' <summary>
	''' Gender is a bare Integer code that stays 0 until set.
	''' </summary>
	Private mlngGender As Integer

	Public Property PKLUTitle() As Integer
		Get
			PKLUTitle = mlngPKLUTitle
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUTitle = Value
		End Set
	End Property

	Public Property SortOrder() As Integer
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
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

	Public Property Title() As String
		Get
			Title = mstrTitle
		End Get
		Set(ByVal Value As String)
			mstrTitle = Value
		End Set
	End Property

	Public Property Gender() As Integer
		Get
			Gender = mlngGender
		End Get
		Set(ByVal Value As Integer)
			mlngGender = Value
		End Set
	End Property

End Class
