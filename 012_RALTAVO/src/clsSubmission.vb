' Holds one submission record as four plain properties backed by private fields;
' clsSubmissions.Add creates and stores instances.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsSubmission_NET.clsSubmission")> Public Class clsSubmission
	Private Const mstr_MODULE_NAME As String = "clsSubmission"
	Private mlngPKSubmission As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' An unset schedule date stays at Date.MinValue, since a Date cannot be Nothing; the file name
	''' stays Nothing until assigned, and the Integer key and company value start at 0.
	''' </summary>
	Private mdtmFBIScheduleDateTime As Date
	Private mstrEOYFileName As String
	
	Public Property PKSubmission() As Integer
		Get
			PKSubmission = mlngPKSubmission
		End Get
		Set(ByVal Value As Integer)
			mlngPKSubmission = Value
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
	
	Public Property FBIScheduleDateTime() As Date
		Get
			FBIScheduleDateTime = mdtmFBIScheduleDateTime
		End Get
		Set(ByVal Value As Date)
			mdtmFBIScheduleDateTime = Value
		End Set
	End Property
	
	Public Property EOYFileName() As String
		Get
			EOYFileName = mstrEOYFileName
		End Get
		Set(ByVal Value As String)
			mstrEOYFileName = Value
		End Set
	End Property
End Class
