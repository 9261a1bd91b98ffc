' Holds one set of employee values as private fields behind public read/write properties, with no
' behaviour beyond storing and returning them. Dates, amounts, flags and counts are kept
' independently. No setter checks a value or adjusts another field, so an instance holds whatever
' combination its caller assigns, and an unset property returns its type's default.
Imports NORSAVELDA

Public Class clsEmployeeSMP
    Private Const mstr_MODULE_NAME As String = "clsEmployeeSMP"

    Private mlngPKEmployeeSMP As Long
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' Date fields start at Date.MinValue, the default of the Date type, so an unset date reads the
    ''' same as one deliberately set to that value; the class has no separate flag to tell the two
    ''' apart.
    ''' </summary>
    Private mdtmExpectedDate As Date
    Private mdtmActualDate As Date
    Private mblnStillBirth As Boolean
    Private mdtmPRIstart As Date
    ''' <summary>
    ''' Start and end are separate fields and nothing orders them, so NotifiedLeaveEnd may be
    ''' earlier than NotifiedLeaveStart, and ActualDate need not follow ExpectedDate.
    ''' </summary>
    Private mdtmNotifiedLeaveStart As Date
    Private mdtmSMPStop As Date
    Private mdblMAPaid As Double
    ''' <summary>
    ''' This adjustment is a whole-number Long, unlike the Double amounts around it. Where implicit
    ''' conversion from Double is allowed, VB rounds to the nearest even number, so 2.5 is stored as
    ''' 2 and 3.5 as 4.
    ''' </summary>
    Private mlngBasicAdjustment As Long
    Private mdblAverageWeeklyEarnings As Double
    Private mblnMATB1Provided As Boolean
    Private mdblLEL As Double
    ''' <summary>
    ''' Any Long is accepted as the week number; zero or negative values are stored unchanged.
    ''' </summary>
    Private mlngLatestWeekNo As Long
    Private mdtmNotifiedLeaveEnd As Date

    ''' <summary>
    ''' Each property reads or writes only its own backing field, so properties can be set in any
    ''' order.
    ''' </summary>
    Property PKEmployeeSMP() As Long
        Get
            PKEmployeeSMP = mlngPKEmployeeSMP
        End Get
        Set(ByVal lngValue As Long)
            mlngPKEmployeeSMP = lngValue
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

    Property PRIstart() As Date
        Get
            PRIstart = mdtmPRIstart
        End Get
        Set(ByVal lngValue As Date)
            mdtmPRIstart = lngValue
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

    Property SMPStop() As Date
        Get
            SMPStop = mdtmSMPStop
        End Get
        Set(ByVal lngValue As Date)
            mdtmSMPStop = lngValue
        End Set
    End Property

    Property MAPaid() As Double
        Get
            MAPaid = mdblMAPaid
        End Get
        Set(ByVal lngValue As Double)
            mdblMAPaid = lngValue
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

    Property MATB1Provided() As Boolean
        Get
            MATB1Provided = mblnMATB1Provided
        End Get
        Set(ByVal lngValue As Boolean)
            mblnMATB1Provided = lngValue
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

    Property LatestWeekNo() As Long
        Get
            LatestWeekNo = mlngLatestWeekNo
        End Get
        Set(ByVal lngValue As Long)
            mlngLatestWeekNo = lngValue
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
