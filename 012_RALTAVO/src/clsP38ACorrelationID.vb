' Holds one correlation record as plain values: an Integer key, a correlation ID string, status
' and error text, and a Blank flag. Each is a private field behind a property that performs no
' checks, and unset values read 0, Nothing or False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsP38ACorrelationID_NET.clsP38ACorrelationID")> Public Class clsP38ACorrelationID

	Private Const mstr_MODULE_NAME As String = "clsP38ACorrelationID"

	Private mlngPKP38ACorrelationID As Integer
	''' <summary>
	''' Field and property both use the spelling Correleation, so callers and bindings must match it
	''' exactly.
	''' </summary>
	Private mstrEOYP38ACorreleationID As String
	Private mstrEOYP38AStatus As String
	Private mstrEOYP38AError As String
	''' <summary>
	''' Blank defaults to False and is not derived from the other fields.
	''' </summary>
	Private mblnBlank As Boolean

	Public Property PKP38ACorrelationID() As Integer
		Get
			PKP38ACorrelationID = mlngPKP38ACorrelationID
		End Get
		Set(ByVal Value As Integer)
			mlngPKP38ACorrelationID = Value
		End Set
	End Property

	Public Property EOYP38ACorreleationID() As String
		Get
			EOYP38ACorreleationID = mstrEOYP38ACorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYP38ACorreleationID = Value
		End Set
	End Property

	Public Property EOYP38AStatus() As String
		Get
			EOYP38AStatus = mstrEOYP38AStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYP38AStatus = Value
		End Set
	End Property

	Public Property EOYP38AError() As String
		Get
			EOYP38AError = mstrEOYP38AError
		End Get
		Set(ByVal Value As String)
			mstrEOYP38AError = Value
		End Set
	End Property

	Public Property Blank() As Boolean
		Get
			Blank = mblnBlank
		End Get
		Set(ByVal Value As Boolean)
			mblnBlank = Value
		End Set
	End Property

End Class
