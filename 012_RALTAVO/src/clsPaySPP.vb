' Holds one SPP record as plain state, each property mapping to one private field with no checks.
' clsPaySPPs.Add creates these objects and returns them for the caller to fill, so keeping the
' dates and not-due details consistent is left to the caller.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

''' <summary>
''' Registered for COM under its own clsPaySPP_NET prefix.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySPP_NET.clsPaySPP")> Public Class clsPaySPP
	
	Private Const mstr_MODULE_NAME As String = "clsPaySPP"
	
	''' <summary>
	''' Despite the mlng prefix, both keys are Integer (32-bit), unlike the Long keys in clsPaySMP.
	''' </summary>
	Private mlngPKPaySPP As Integer
	Private mlngFKPay As Integer
	''' <summary>
	''' Both dates start as DateTime.MinValue, and no rule keeps the end date on or after the start
	''' date.
	''' </summary>
	Private mdtmSPPStartDate As Date
	Private mdtmSPPEndDate As Date
	Private mdblSPPAmount As Double
	''' <summary>
	''' SPPNotDue and SPPNotDueReason are independent fields, so nothing clears the reason when the
	''' flag is turned off.
	''' </summary>
	Private mblnSPPNotDue As Boolean
	Private mstrSPPNotDueReason As String
	
	Public Property PKPaySPP() As Integer
		Get 
			PKPaySPP = mlngPKPaySPP
		End Get
		Set(ByVal Value As Integer)
			mlngPKPaySPP = Value
		End Set
	End Property
	
	Public Property FKPay() As Integer
		Get 
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
		End Set
	End Property
	
	Public Property SPPStartDate() As Date
		Get 
			SPPStartDate = mdtmSPPStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmSPPStartDate = Value
		End Set
	End Property
	
	Public Property SPPEndDate() As Date
		Get 
			SPPEndDate = mdtmSPPEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmSPPEndDate = Value
		End Set
	End Property
	
	Public Property SPPAmount() As Double
		Get 
			SPPAmount = mdblSPPAmount
		End Get
		Set(ByVal Value As Double)
			mdblSPPAmount = Value
		End Set
	End Property
	
	Public Property SPPNotDue() As Boolean
		Get 
			SPPNotDue = mblnSPPNotDue
		End Get
		Set(ByVal Value As Boolean)
			mblnSPPNotDue = Value
		End Set
	End Property
	
	Public Property SPPNotDueReason() As String
		Get 
			SPPNotDueReason = mstrSPPNotDueReason
		End Get
		Set(ByVal Value As String)
			mstrSPPNotDueReason = Value
		End Set
	End Property
End Class
