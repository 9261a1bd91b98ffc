' Holds seventeen values behind read/write properties, each getter returning its field and each
' setter overwriting it without checks. The brought-forward and this-period figures sit side by
' side but are never combined here. A running balance such as BFHolidayPayCreditsAccrued +
' HolidayPayCreditsAccruedThisPeriod − BFHolidayPayCreditsTaken − HolidayPayCreditsTaken is left
' to callers: with 10, 2, 3 and 1 it comes to 8, yet no property reports it. A new instance reads
' 0, False and 1 January 0001.
Option Strict Off
Option Explicit On

''' <summary>
''' With no ProgId attribute, COM sees this class under the default ProgID formed from its namespace
''' and class name.
''' </summary>
Public Class clsPayHoliday
	Private Const mstr_MODULE_NAME As String = "clsPayHoliday"

	Private mlngPKPayHoliday As Long
	Private mlngFKPay As Long
	Private mdtmStartDate As Date
	Private mdtmEndDate As Date
    ''' <summary>
    ''' HolidayHours is only stored; the class does not change the units of HolsAllowance or
    ''' HolidayTaken when this flag changes.
    ''' </summary>
    Private mblnHolidayHours As Boolean

    Private mdblHolsAllowance As Double
	Private mdblHolidayTaken As Double
	Private mdblBFHolidayTaken As Double
	''' <summary>
	''' HolidayGPPer is kept exactly as entered. Nothing here fixes whether a value like 12.07 or
	''' 0.1207 is expected, so the code that writes it and the code that reads it must agree.
	''' </summary>
	Private mdblHolidayGPPer As Double
	Private mdblHolidayPayCreditsTaken As Double

	Private mdblBFHolidayPayCreditsAccrued As Double
	Private mdblBFHolidayPayCreditsTaken As Double
	Private mdblHolidayPayCreditsAccruedThisPeriod As Double
	''' <summary>
	''' Both adjustment fields may be negative. Being Double, they keep fractional credits
	''' unrounded.
	''' </summary>
	Private mdblHolidayCreditsAdjustment As Double
    Private mdblBFHolCreditsAdjustment As Double

    ''' <summary>
    ''' ReleaseHolCreds is a plain flag; setting it does not move or zero any of the credit fields.
    ''' </summary>
    Private mblnReleaseHolCreds As Boolean
    Private mlngFKEmployeeHoliday As Long

    Public Property PKPayHoliday() As Long
		Get
			PKPayHoliday = mlngPKPayHoliday
		End Get
		Set(ByVal Value As Long)
			mlngPKPayHoliday = Value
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

	''' <summary>
	''' StartDate and EndDate are not ordered against each other. An unset date reads as 1 January
	''' 0001, which compares earlier than any real date.
	''' </summary>
	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStartDate = Value
		End Set
	End Property

	Public Property EndDate() As Date
		Get
			EndDate = mdtmEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmEndDate = Value
		End Set
	End Property

	Public Property HolidayHours() As Boolean
		Get
			HolidayHours = mblnHolidayHours
		End Get
		Set(ByVal Value As Boolean)
			mblnHolidayHours = Value
		End Set
	End Property

	Public Property HolsAllowance() As Double
		Get
			HolsAllowance = mdblHolsAllowance
		End Get
		Set(ByVal Value As Double)
			mdblHolsAllowance = Value
		End Set
	End Property

	Public Property HolidayTaken() As Double
		Get
			HolidayTaken = mdblHolidayTaken
		End Get
		Set(ByVal Value As Double)
			mdblHolidayTaken = Value
		End Set
	End Property

	Public Property BFHolidayTaken() As Double
		Get
			BFHolidayTaken = mdblBFHolidayTaken
		End Get
		Set(ByVal Value As Double)
			mdblBFHolidayTaken = Value
		End Set
	End Property

	Public Property HolidayGPPer() As Double
		Get
			HolidayGPPer = mdblHolidayGPPer
		End Get
		Set(ByVal Value As Double)
			mdblHolidayGPPer = Value
		End Set
	End Property

	Public Property HolidayPayCreditsTaken() As Double
		Get
			HolidayPayCreditsTaken = mdblHolidayPayCreditsTaken
		End Get
		Set(ByVal Value As Double)
			mdblHolidayPayCreditsTaken = Value
		End Set
	End Property


	Public Property BFHolidayPayCreditsAccrued() As Double
		Get
			BFHolidayPayCreditsAccrued = mdblBFHolidayPayCreditsAccrued
		End Get
		Set(ByVal Value As Double)
			mdblBFHolidayPayCreditsAccrued = Value
		End Set
	End Property

	Public Property BFHolidayPayCreditsTaken() As Double
		Get
			BFHolidayPayCreditsTaken = mdblBFHolidayPayCreditsTaken
		End Get
		Set(ByVal Value As Double)
			mdblBFHolidayPayCreditsTaken = Value
		End Set
	End Property

	Public Property HolidayPayCreditsAccruedThisPeriod() As Double
		Get
			HolidayPayCreditsAccruedThisPeriod = mdblHolidayPayCreditsAccruedThisPeriod
		End Get
		Set(ByVal Value As Double)
			mdblHolidayPayCreditsAccruedThisPeriod = Value
		End Set
	End Property


	Public Property HolidayCreditsAdjustment() As Double
		Get
			HolidayCreditsAdjustment = mdblHolidayCreditsAdjustment
		End Get
		Set(ByVal Value As Double)
			mdblHolidayCreditsAdjustment = Value
		End Set
	End Property


    Public Property ReleaseHolCreds() As Boolean
        Get
            ReleaseHolCreds = mblnReleaseHolCreds
        End Get
        Set(ByVal Value As Boolean)
            mblnReleaseHolCreds = Value
        End Set
    End Property

    Public Property BFHolCreditsAdjustment() As Double
        Get
            BFHolCreditsAdjustment = mdblBFHolCreditsAdjustment
        End Get
        Set(ByVal Value As Double)
            mdblBFHolCreditsAdjustment = Value
        End Set
    End Property

    Public Property FKEmployeeHoliday() As Long
        Get
            FKEmployeeHoliday = mlngFKEmployeeHoliday
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployeeHoliday = Value
        End Set
    End Property

End Class
