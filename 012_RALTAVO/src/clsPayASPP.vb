' Holds one period's record for clsPayASPPs, which creates it in Add and hands it back to be
' filled; every property just stores and returns its private field. Nothing is computed here: the
' period dates and amount, the not-due flag and reason, both KIT day counts and WeekNo are set by
' callers and read back unchanged. Numbers start at 0, the flag at False and the reason at
' Nothing.
Option Strict Off
Option Explicit On


''' <summary>
''' COM callers must use the ProgId in the attribute, not the class name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPayASPP")> Public Class clsPayASPP
	
	'-----------------------------------------------------------------------
	'Module	: clsPayASPP
	'
	'Description	:
	'-----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayASPP"
	
	'Defaults
	Private mlngPKPayASPP As Long
	Private mlngFKPay As Long
	Private mdtmASPPThisPeriodStartDate As Date
	Private mdtmASPPThisPeriodEndDate As Date
	Private mdblASPPThisPeriodAmount As Double
	''' <summary>
	''' ASPPNotDue and ASPPNotDueReason are not linked: setting a reason leaves the flag False, and
	''' clearing the flag keeps the old reason.
	''' </summary>
	Private mblnASPPNotDue As Boolean
	Private mstrASPPNotDueReason As String
	'(F0110121 07072001)
	Private mdblBFKITDaysTaken As Double
	Private mdblKITDaysTakenThisPeriod As Double
	'(F0146298 10032005)
	Private mlngWeekNo As Long
	
	Public Property PKPayASPP() As Long
		Get
			PKPayASPP = mlngPKPayASPP
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPKPayASPP = lngNewValue
		End Set
	End Property
	
	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKPay = lngNewValue
		End Set
	End Property
	
	Public Property ASPPThisPeriodStartDate() As Date
		Get
			ASPPThisPeriodStartDate = mdtmASPPThisPeriodStartDate
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmASPPThisPeriodStartDate = dtmNewValue
		End Set
	End Property
	
	Public Property ASPPThisPeriodEndDate() As Date
		Get
			ASPPThisPeriodEndDate = mdtmASPPThisPeriodEndDate
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmASPPThisPeriodEndDate = dtmNewValue
		End Set
	End Property
	
	Public Property ASPPThisPeriodAmount() As Double
		Get
			ASPPThisPeriodAmount = mdblASPPThisPeriodAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblASPPThisPeriodAmount = dblNewValue
		End Set
	End Property
	
	Public Property ASPPNotDue() As Boolean
		Get
			ASPPNotDue = mblnASPPNotDue
		End Get
		Set(ByVal NewValue As Boolean)
			mblnASPPNotDue = NewValue
		End Set
	End Property
	
	Public Property ASPPNotDueReason() As String
		Get
			ASPPNotDueReason = mstrASPPNotDueReason
		End Get
		Set(ByVal strNewValue As String)
			mstrASPPNotDueReason = strNewValue
		End Set
	End Property
	
	Public Property BFKITDaysTaken() As Double
		Get
			BFKITDaysTaken = mdblBFKITDaysTaken
		End Get
		Set(ByVal dblNewValue As Double)
			mdblBFKITDaysTaken = dblNewValue
		End Set
	End Property
	
	Public Property KITDaysTakenThisPeriod() As Double
		Get
			KITDaysTakenThisPeriod = mdblKITDaysTakenThisPeriod
		End Get
		Set(ByVal dblNewValue As Double)
			mdblKITDaysTakenThisPeriod = dblNewValue
		End Set
	End Property
	
	Public Property WeekNo() As Long
		Get
			WeekNo = mlngWeekNo
		End Get
		Set(ByVal lngNewValue As Long)
			mlngWeekNo = lngNewValue
		End Set
	End Property
End Class
