Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' One issuing body, a number and a name stored as given. The number stays 0 and the name Nothing
''' until set.
''' </summary>
<ProgId("clsLUAEOIssuingBody_NET.clsLUAEOIssuingBody")> _
Public Class clsLUAEOIssuingBody
	Private Const mstr_MODULE_NAME As String = "clsLUAEOIssuingBody"


	Private mlngPKLUAEOIssuingBody As Integer
	Private mstrAEOIssuingBody As String

	Public Property PKLUAEOIssuingBody() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PKLUAEOIssuingBody = mlngPKLUAEOIssuingBody
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUAEOIssuingBody = Value
		End Set
	End Property

	Public Property AEOIssuingBody() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			AEOIssuingBody = mstrAEOIssuingBody
		End Get
		Set(ByVal Value As String)
			mstrAEOIssuingBody = Value
		End Set
	End Property

End Class
