' Holds one holiday record as plain fields behind read/write properties: a date range, a
' HolidayHours flag, allowance and taken amounts, holiday pay credit figures with BF-prefixed
' counterparts, a release flag and three key values. No property validates, rounds or derives
' anything; each getter hands back its field and each setter stores the value unchanged.
' clsPayHolidays.Add creates instances with every field at its type default, and callers then fill
' them through the setters.
Imports TALMEVIK1617DAEOY

Public Class clsPayHoliday

    Private Const mstr_MODULE_NAME As String = "clsPayHoliday"

    ''' <summary>
    ''' mlngPKPayHoliday, mlngFKPay and mlngFKEmployeeHoliday start at 0 and are stored exactly as
    ''' set; the class never looks them up or checks that the records they name exist.
    ''' </summary>
    Private mlngPKPayHoliday As Long
    Private mlngFKPay As Long
    ''' <summary>
    ''' Both dates start at Date.MinValue (1 January of year 1) until set, and nothing here compares
    ''' them, so an EndDate earlier than StartDate is kept as given.
    ''' </summary>
    Private mdtmStartDate As Date
    Private mdtmEndDate As Date
    Private mblnHolidayHours As Boolean
    ''' <summary>
    ''' The Double amounts start at 0 and accept any value, negative or fractional; none is computed
    ''' from another, so HolidayTaken 3 and BFHolidayTaken 5 stay separate and no total of 8 is held
    ''' anywhere in the class.
    ''' </summary>
    Private mdblHolsAllowance As Double
    Private mdblHolidayTaken As Double
    Private mdblBFHolidayTaken As Double
    Private mdblHolidayGPPer As Double
    Private mdblHolidayPayCreditsTaken As Double
    Private mdblBFHolidayPayCreditsAccrued As Double
    Private mdblBFHolidayPayCreditsTaken As Double
    Private mdblHolidayPayCreditsAccruedThisPeriod As Double
    Private mdblHolidayCreditsAdjustment As Double
    Private mdblBFHolCreditsAdjustment As Double
    ''' <summary>
    ''' Starts False; setting it only records the choice, and this class takes no action when it
    ''' changes.
    ''' </summary>
    Private mblnReleaseHolCreds As Boolean
    Private mlngFKEmployeeHoliday As Long

    Public Property PKPayHoliday() As Long
        Get
            ' Getters here return by assigning to the property name instead of using Return; the
            ' value goes back when the Get block ends, with the same effect.
            PKPayHoliday = mlngPKPayHoliday
        End Get
        Set(ByVal value As Long)
            '  Set Properties
            mlngPKPayHoliday = value
        End Set
    End Property

    Public Property FKPay() As Long
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal value As Long)
            '  Set Properties
            mlngFKPay = value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            StartDate = mdtmStartDate
        End Get
        Set(ByVal value As Date)
            '  Set Properties
            mdtmStartDate = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            EndDate = mdtmEndDate
        End Get
        Set(ByVal value As Date)
            '  Set Properties
            mdtmEndDate = value
        End Set
    End Property

    Public Property HolidayHours() As Boolean
        Get
            ' Defaults to False; no amount in this class changes when it is toggled.
            HolidayHours = mblnHolidayHours
        End Get
        Set(ByVal value As Boolean)
            '  Set Properties
            mblnHolidayHours = value
        End Set
    End Property

    Public Property HolsAllowance() As Double
        Get
            HolsAllowance = mdblHolsAllowance
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolsAllowance = value
        End Set
    End Property

    Public Property HolidayTaken() As Double
        Get
            HolidayTaken = mdblHolidayTaken
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolidayTaken = value
        End Set
    End Property

    Public Property BFHolidayTaken() As Double
        Get
            BFHolidayTaken = mdblBFHolidayTaken
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblBFHolidayTaken = value
        End Set
    End Property

    Public Property HolidayGPPer() As Double
        Get
            HolidayGPPer = mdblHolidayGPPer
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolidayGPPer = value
        End Set
    End Property

    Public Property HolidayPayCreditsTaken() As Double
        Get
            HolidayPayCreditsTaken = mdblHolidayPayCreditsTaken
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolidayPayCreditsTaken = value
        End Set
    End Property

    Public Property BFHolidayPayCreditsAccrued() As Double
        Get
            BFHolidayPayCreditsAccrued = mdblBFHolidayPayCreditsAccrued
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblBFHolidayPayCreditsAccrued = value
        End Set
    End Property

    Public Property BFHolidayPayCreditsTaken() As Double
        Get
            BFHolidayPayCreditsTaken = mdblBFHolidayPayCreditsTaken
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblBFHolidayPayCreditsTaken = value
        End Set
    End Property

    Public Property HolidayPayCreditsAccruedThisPeriod() As Double
        Get
            HolidayPayCreditsAccruedThisPeriod = mdblHolidayPayCreditsAccruedThisPeriod
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolidayPayCreditsAccruedThisPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' HolidayCreditsAdjustment and BFHolCreditsAdjustment are separate fields; setting one never
    ''' touches the other or any of the credit totals.
    ''' </summary>
    Public Property HolidayCreditsAdjustment() As Double
        Get
            HolidayCreditsAdjustment = mdblHolidayCreditsAdjustment
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblHolidayCreditsAdjustment = value
        End Set
    End Property

    Public Property BFHolCreditsAdjustment() As Double
        Get
            BFHolCreditsAdjustment = mdblBFHolCreditsAdjustment
        End Get
        Set(ByVal value As Double)
            '  Set Properties
            mdblBFHolCreditsAdjustment = value
        End Set
    End Property

    'CCF26/08/2013 - Ability to release holiday from the Absence screen
    Public Property ReleaseHolCreds() As Boolean
        Get
            ReleaseHolCreds = mblnReleaseHolCreds
        End Get
        Set(ByVal value As Boolean)
            'set value
            mblnReleaseHolCreds = value
        End Set
    End Property

    Public Property FKEmployeeHoliday() As Long
        Get
            FKEmployeeHoliday = mlngFKEmployeeHoliday
        End Get
        Set(ByVal value As Long)
            mlngFKEmployeeHoliday = value
        End Set
    End Property

End Class
