' Holds one lookup row for VPDBName values: a key, a sort position, a modifiable flag and the name
' text. Each is a private field behind a property that does no checking. Unset fields read 0,
' False or Nothing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsLUVPDBName_NET.clsLUVPDBName")> Public Class clsLUVPDBName

	Private Const mstr_MODULE_NAME As String = "clsLUVPDBName"

	Private mlngPKLUVPDBName As Integer
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	Private mstrVPDBName As String

	Public Property PKLUVPDBName() As Integer
		Get
			PKLUVPDBName = mlngPKLUVPDBName
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUVPDBName = Value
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

	Public Property VPDBName() As String
		Get
			VPDBName = mstrVPDBName
		End Get
		Set(ByVal Value As String)
			mstrVPDBName = Value
		End Set
	End Property

End Class
