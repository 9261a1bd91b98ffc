''' <summary>
''' Holds one employee record of dates, earnings figures, an adjustment number and a week number,
''' each in a private field behind a read/write property that returns exactly what was stored.
''' Nothing validates a value or checks dates against each other. clsEmployeeSAPs.Add creates
''' instances with the default constructor, so a new item reads 0 in every number and Date.MinValue
''' in every date until a caller sets them.
''' </summary>
Public Class clsEmployeeSAP

    Private Const mstr_MODULE_NAME As String = "clsEmployeeSAP"

    Private mlngPKEmployeeSAP As Long
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' None of these Date fields can hold Nothing. An unset date reads as Date.MinValue, and
    ''' assigning Nothing to its property stores that same value.
    ''' </summary>
    Private mdtmMatchNotified As Date
    Private mdtmExpectedDate As Date
    Private mdtmActualDate As Date
    Private mdtmNotifiedLeaveStart As Date
    ''' <summary>
    ''' No ordering is enforced among the dates: a stop date earlier than the notified leave start,
    ''' or a notified end before the notified start, is stored as given.
    ''' </summary>
    Private mdtmSAPStop As Date
    Private mlngBasicAdjustment As Long
    Private mdblAverageWeeklyEarnings As Double
    ''' <summary>
    ''' Stored apart from mdblAverageWeeklyEarnings, and no comparison between the two happens here,
    ''' so any test of earnings against this figure belongs to the caller.
    ''' </summary>
    Private mdblLEL As Double
    ''' <summary>
    ''' No range check: 0, negative numbers and values past any week count are all kept.
    ''' </summary>
    Private mlngLatestWeekNo As Long
    Private mdtmNotifiedLeaveEnd As Date

    Public Property PKEmployeeSAP() As Long
        Get
            PKEmployeeSAP = mlngPKEmployeeSAP

        End Get
        Set(value As Long)

            mlngPKEmployeeSAP = value

        End Set
    End Property
    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee

        End Get
        Set(value As Long)

            mlngFKEmployee = value

        End Set
    End Property
    Public Property MatchNotified() As Date
        Get
            MatchNotified = mdtmMatchNotified

        End Get
        Set(value As Date)

            mdtmMatchNotified = value

        End Set
    End Property
    Public Property ExpectedDate() As Date
        Get
            ExpectedDate = mdtmExpectedDate

        End Get
        Set(value As Date)

            mdtmExpectedDate = value

        End Set
    End Property
    Public Property ActualDate() As Date
        Get
            ActualDate = mdtmActualDate

        End Get
        Set(value As Date)

            mdtmActualDate = value

        End Set
    End Property
    Public Property NotifiedLeaveStart() As Date
        Get
            NotifiedLeaveStart = mdtmNotifiedLeaveStart

        End Get
        Set(value As Date)

            mdtmNotifiedLeaveStart = value

        End Set
    End Property
    Public Property SAPStop() As Date
        Get
            SAPStop = mdtmSAPStop

        End Get
        Set(value As Date)

            mdtmSAPStop = value

        End Set
    End Property
    Public Property BasicAdjustment() As Long
        Get
            BasicAdjustment = mlngBasicAdjustment

        End Get
        Set(value As Long)

            mlngBasicAdjustment = value

        End Set
    End Property
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings

        End Get
        Set(value As Double)

            mdblAverageWeeklyEarnings = value

        End Set
    End Property
    Public Property LEL() As Double
        Get
            LEL = mdblLEL

        End Get
        Set(value As Double)

            mdblLEL = value

        End Set
    End Property
    Public Property LatestWeekNo() As Long
        Get
            LatestWeekNo = mlngLatestWeekNo

        End Get
        Set(value As Long)

            mlngLatestWeekNo = value

        End Set
    End Property
    Public Property NotifiedLeaveEnd() As Date
        Get
            NotifiedLeaveEnd = mdtmNotifiedLeaveEnd

        End Get
        Set(value As Date)

            mdtmNotifiedLeaveEnd = value

        End Set
    End Property

End Class
