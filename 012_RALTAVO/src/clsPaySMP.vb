' Holds one SMP record as plain state: each property reads or writes its own private field, with
' no checks, conversion or side effects. clsPaySMPs.Add creates these objects and hands each one
' back for the caller to fill, so any rule tying dates, amounts, week numbers or the not-due flag
' together must be kept by that caller.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

''' <summary>
''' The ProgId registers this class under the clsTempHolMaint_NET prefix, not the clsPaySMPs_NET
''' style the collection classes use, so COM clients must create it by that name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaySMP")> Public Class clsPaySMP
	
	Private Const mstr_MODULE_NAME As String = "clsPaySMP"
	
	''' <summary>
	''' These keys are Long (64-bit), while clsPaySPP and clsPayTaxCredit keep FKPay as Integer, so
	''' a value copied from here into either of those must fit in 32 bits.
	''' </summary>
	Private mlngPKPaySMP As Long
	Private mlngFKPay As Long
	''' <summary>
	''' Until set, both dates hold DateTime.MinValue, and nothing stops SMPEndDate being earlier
	''' than SMPStartDate.
	''' </summary>
	Private mdtmSMPStartDate As Date
	Private mdtmSMPEndDate As Date
	Private mdblSMPAmount As Double
	''' <summary>
	''' The flag and SMPNotDueReason are stored separately; setting one leaves the other untouched,
	''' so a cleared flag can still carry an old reason.
	''' </summary>
	Private mblnSMPNotDue As Boolean
	Private mstrSMPNotDueReason As String
	Private mblnFirstSixWeeks As Boolean
	''' <summary>
	''' Both day counts are Double, so fractional days such as 0.5 are kept exactly as given.
	''' </summary>
	Private mdblBFKITDays As Double
	Private mdblKITDays As Double
	''' <summary>
	''' WeekNo has no range check; zero and negative numbers are accepted.
	''' </summary>
	Private mlngWeekNo As Long
	
	Public Property PKPaySMP() As Long
		Get 
			PKPaySMP = mlngPKPaySMP
		End Get
		Set(ByVal Value As Long)
			mlngPKPaySMP = Value
		End Set
	End Property
	
	Public Property FKPay() As Long
		Get 
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Long)
			mlngFKPay = Value
		End Set
	End Property
	
	Public Property SMPStartDate() As Date
		Get 
			SMPStartDate = mdtmSMPStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmSMPStartDate = Value
		End Set
	End Property
	
	Public Property SMPEndDate() As Date
		Get 
			SMPEndDate = mdtmSMPEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmSMPEndDate = Value
		End Set
	End Property
	
	Public Property SMPAmount() As Double
		Get 
			SMPAmount = mdblSMPAmount
		End Get
		Set(ByVal Value As Double)
			mdblSMPAmount = Value
		End Set
	End Property
	
	Public Property SMPNotDue() As Boolean
		Get 
			SMPNotDue = mblnSMPNotDue
		End Get
		Set(ByVal Value As Boolean)
			mblnSMPNotDue = Value
		End Set
	End Property
	
	Public Property SMPNotDueReason() As String
		Get 
			SMPNotDueReason = mstrSMPNotDueReason
		End Get
		Set(ByVal Value As String)
			mstrSMPNotDueReason = Value
		End Set
	End Property
	
	Public Property FirstSixWeeks() As Boolean
		Get 
			FirstSixWeeks = mblnFirstSixWeeks
		End Get
		Set(ByVal Value As Boolean)
			mblnFirstSixWeeks = Value
		End Set
	End Property
	
	Public Property BFKITDays() As Double
		Get 
			BFKITDays = mdblBFKITDays
		End Get
		Set(ByVal Value As Double)
			mdblBFKITDays = Value
		End Set
	End Property
	
	Public Property KITDays() As Double
		Get 
			KITDays = mdblKITDays
		End Get
		Set(ByVal Value As Double)
			mdblKITDays = Value
		End Set
	End Property
	
	
	Public Property WeekNo() As Long
		Get 
			WeekNo = mlngWeekNo
		End Get
		Set(ByVal Value As Long)
			mlngWeekNo = Value
		End Set
	End Property
End Class
