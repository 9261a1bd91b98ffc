' Holds one section record as four read/write properties that store values as given, with no
' checks; clsSections.Add creates and stores instances.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsSection_NET.clsSection")> Public Class clsSection
	Private Const mstr_MODULE_NAME As String = "clsSection"
	''' <summary>
	''' The Integer key defaults to 0, Modifiable to False and both strings to Nothing until a
	''' caller assigns them.
	''' </summary>
	Private mlngPKSection As Integer
	Private mblnModifiable As Boolean
	Private mstrDescription As String
	Private mstrSection As String
	
	
	Public Property PKSection() As Integer
		Get
			PKSection = mlngPKSection
		End Get
		Set(ByVal Value As Integer)
			mlngPKSection = Value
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
	
	Public Property Section() As String
		Get
			Section = mstrSection
		End Get
		Set(ByVal Value As String)
			mstrSection = Value
		End Set
	End Property
End Class
