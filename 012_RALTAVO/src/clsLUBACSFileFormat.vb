Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' One file format row. Properties store what they are given and validate nothing.
''' </summary>
<ProgId("clsLUBACSFileFormat_NET.clsLUBACSFileFormat")> _
Public Class clsLUBACSFileFormat

	Private Const mstr_MODULE_NAME As String = "clsLUBACSFileFormat"


	Private mlngPKLUBACSFileFormat As Integer
	Private mlngSortOrder As Integer
	''' <summary>
	''' False until set; nothing in this class acts on the flag.
	''' </summary>
	Private mblnModifiable As Boolean
	''' <summary>
	''' Nothing until set, not an empty string.
	''' </summary>
	Private mstrBACSFileFormat As String

	Public Property PKLUBACSFileFormat() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PKLUBACSFileFormat = mlngPKLUBACSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUBACSFileFormat = Value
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

	Public Property Modifiable() As Boolean
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property

	Public Property BACSFileFormat() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			BACSFileFormat = mstrBACSFileFormat
		End Get
		Set(ByVal Value As String)
			mstrBACSFileFormat = Value
		End Set
	End Property
End Class
