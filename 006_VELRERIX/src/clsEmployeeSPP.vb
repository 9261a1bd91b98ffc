' Holds one employee's values as private fields with public read/write properties and no further
' logic. The Adoption flag sits beside both MatchNotified and the expected/actual date pair, but
' nothing here makes either set of dates depend on the flag. All fields can be filled or left at
' their defaults whatever Adoption holds.
Imports NORSAVELDA

Public Class clsEmployeeSPP
    Private Const mstr_MODULE_NAME As String = "clsEmployeeSPP"

    Private mlngPKEmployeeSPP As Long
    Private mlngFKEmployee As Long
    Private mblnAdoption As Boolean
    ''' <summary>
    ''' Every Date field defaults to Date.MinValue until set, and no setter rejects an early, late
    ''' or out-of-order date.
    ''' </summary>
    Private mdtmMatchNotified As Date
    Private mdtmExpectedDate As Date
    Private mdtmActualDate As Date
    Private mblnStillBirth As Boolean
    ''' <summary>
    ''' NotifiedLeaveStart and NotifiedLeaveEnd are not compared when set, so an end before the
    ''' start is stored as given.
    ''' </summary>
    Private mdtmNotifiedLeaveStart As Date
    Private mdtmSPPStop As Date
    ''' <summary>
    ''' A whole-number Long: a fractional value arriving through an implicit Double conversion is
    ''' rounded to nearest even, so 1.5 becomes 2 and 0.5 becomes 0.
    ''' </summary>
    Private mlngBasicAdjustment As Long
    Private mdblAverageWeeklyEarnings As Double
    ''' <summary>
    ''' Flags start False, so an unset SC3Provided reads the same as one set to False.
    ''' </summary>
    Private mblnSC3Provided As Boolean
    Private mdblLEL As Double
    Private mdtmNotifiedLeaveEnd As Date

    ''' <summary>
    ''' Get returns the backing field and Set overwrites it; no property touches any field but its
    ''' own.
    ''' </summary>
    Property PKEmployeeSPP() As Long
        Get
            PKEmployeeSPP = mlngPKEmployeeSPP
        End Get
        Set(ByVal lngValue As Long)
            mlngPKEmployeeSPP = lngValue
        End Set
    End Property

    Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal lngValue As Long)
            mlngFKEmployee = lngValue
        End Set
    End Property

    Property Adoption() As Boolean
        Get
            Adoption = mblnAdoption
        End Get
        Set(ByVal lngValue As Boolean)
            mblnAdoption = lngValue
        End Set
    End Property

    Property MatchNotified() As Date
        Get
            MatchNotified = mdtmMatchNotified
        End Get
        Set(ByVal lngValue As Date)
            mdtmMatchNotified = lngValue
        End Set
    End Property

    Property ExpectedDate() As Date
        Get
            ExpectedDate = mdtmExpectedDate
        End Get
        Set(ByVal lngValue As Date)
            mdtmExpectedDate = lngValue
        End Set
    End Property

    Property ActualDate() As Date
        Get
            ActualDate = mdtmActualDate
        End Get
        Set(ByVal lngValue As Date)
            mdtmActualDate = lngValue
        End Set
    End Property

    Property StillBirth() As Boolean
        Get
            StillBirth = mblnStillBirth
        End Get
        Set(ByVal lngValue As Boolean)
            mblnStillBirth = lngValue
        End Set
    End Property

    Property NotifiedLeaveStart() As Date
        Get
            NotifiedLeaveStart = mdtmNotifiedLeaveStart
        End Get
        Set(ByVal lngValue As Date)
            mdtmNotifiedLeaveStart = lngValue
        End Set
    End Property

    Property SPPStop() As Date
        Get
            SPPStop = mdtmSPPStop
        End Get
        Set(ByVal lngValue As Date)
            mdtmSPPStop = lngValue
        End Set
    End Property

    Property BasicAdjustment() As Long
        Get
            BasicAdjustment = mlngBasicAdjustment
        End Get
        Set(ByVal lngValue As Long)
            mlngBasicAdjustment = lngValue
        End Set
    End Property

    Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal lngValue As Double)
            mdblAverageWeeklyEarnings = lngValue
        End Set
    End Property

    Property SC3Provided() As Boolean
        Get
            SC3Provided = mblnSC3Provided
        End Get
        Set(ByVal lngValue As Boolean)
            mblnSC3Provided = lngValue
        End Set
    End Property

    Property LEL() As Double
        Get
            LEL = mdblLEL
        End Get
        Set(ByVal lngValue As Double)
            mdblLEL = lngValue
        End Set
    End Property

    Property NotifiedLeaveEnd() As Date
        Get
            NotifiedLeaveEnd = mdtmNotifiedLeaveEnd
        End Get
        Set(ByVal lngValue As Date)
            mdtmNotifiedLeaveEnd = lngValue
        End Set
    End Property
End Class
