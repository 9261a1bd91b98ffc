' Holds one location record as plain get/set properties with no validation or defaults beyond the
' language's own (0, False, Nothing); clsLocations.Add creates these empty and callers fill the
' fields afterwards.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId is the name COM clients use to create this class.
''' </summary>
<ProgId("clsLocation_NET.clsLocation")> _
Public Class clsLocation

	Private Const mstr_MODULE_NAME As String = "clsLocation"


	Private mlngPKLocation As Integer
	Private mlngFKCompany As Integer
	Private mblnModifiable As Boolean
	Private mstrLocationName As String
	Private mstrShortCode As String
	Private mstrLocationGLCode As String


	Public Property PKLocation() As Integer
		Get
			PKLocation = mlngPKLocation
		End Get
		Set(ByVal Value As Integer)
			mlngPKLocation = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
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


	Public Property LocationName() As String
		Get
			LocationName = mstrLocationName
		End Get
		Set(ByVal Value As String)
			mstrLocationName = Value
		End Set
	End Property

	Public Property ShortCode() As String
		Get
			ShortCode = mstrShortCode
		End Get
		Set(ByVal Value As String)
			mstrShortCode = Value
		End Set
	End Property

	Public Property LocationGLCode() As String
		Get
			LocationGLCode = mstrLocationGLCode
		End Get
		Set(ByVal Value As String)
			mstrLocationGLCode = Value
		End Set
	End Property

	''' <summary>
	''' Typed Long, unlike the Integer key fields; with Option Strict Off, values of other numeric
	''' or enum types convert implicitly on assignment. Its backing field is declared below the
	''' property, which VB allows.
	''' </summary>
	Public Property enmPortalStatus() As Long
		Get
			enmPortalStatus = mlngenmPortalStatus
		End Get
		Set(ByVal Value As Long)
			mlngenmPortalStatus = Value
		End Set
	End Property
	Private mlngenmPortalStatus As Long

End Class
