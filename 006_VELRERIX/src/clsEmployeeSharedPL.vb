''' <summary>
''' Holds one employee record of partner and log keys, birth-or-adoption dates, leave dates, flags,
''' earnings figures and a status string, each in a private field behind a read/write property that
''' stores and returns the value unchanged. The ProgId attribute supplies the name COM clients use
''' to create the class when the assembly is registered for COM interop. No setter validates input
''' or relates one field to another, so a new instance reads 0, False, Date.MinValue or Nothing
''' until a caller assigns each value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeeSharedPL")> _
Public Class clsEmployeeSharedPL

    Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPL"

    Private mlngPKEmployeeSharedPL As Long
    ''' <summary>
    ''' Employee key; it is 0 until set, and 0 is treated like any other value.
    ''' </summary>
    Private mlngFKEmployee As Long
    Private mlngFKPartnerDetails As Long
    Private mdtmDOBorAdoptionCertIssued As Date
    ''' <summary>
    ''' Stored independently of the three BirthOrAdoption date fields; setting it changes none of
    ''' them, and they do not change it.
    ''' </summary>
    Private mblnAdoption As Boolean
    Private mdtmExpectedDateofBirthOrAdoption As Date
    Private mdtmActualDateofBirthOrAdoption As Date
    Private mdtmLeaveStartDate As Date
    ''' <summary>
    ''' No ordering is enforced against mdtmLeaveStartDate, so a stop date before the start date is
    ''' kept as given. An unset stop reads as Date.MinValue.
    ''' </summary>
    Private mdtmLeaveStopDate As Date
    Private mblnDeclarationProvided As Boolean
    ''' <summary>
    ''' Any Long is accepted; nothing here restricts it to a defined set of adjustment values.
    ''' </summary>
    Private mlngBasicPayAdjustmentType As Long
    Private mdblAverageWeeklyEarnings As Double
    ''' <summary>
    ''' Kept apart from mdblAverageWeeklyEarnings, and this class never compares the two.
    ''' </summary>
    Private mdblLELOfCurrentTaxYear As Double
    Private mlngFKRTILog As Long
    ''' <summary>
    ''' Starts as Nothing and accepts any text. No list of allowed statuses is enforced, and nothing
    ''' links it to mlngFKRTILog.
    ''' </summary>
    Private mstrFPSStatus As String

    Public Property PKEmployeeSharedPL() As Long
        Get
            PKEmployeeSharedPL = mlngPKEmployeeSharedPL

        End Get
        Set(value As Long)

            mlngPKEmployeeSharedPL = value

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
    Public Property FKPartnerDetails() As Long
        Get
            FKPartnerDetails = mlngFKPartnerDetails

        End Get
        Set(value As Long)

            mlngFKPartnerDetails = value

        End Set
    End Property
    Public Property DOBorAdoptionCertIssued() As Date
        Get
            DOBorAdoptionCertIssued = mdtmDOBorAdoptionCertIssued

        End Get
        Set(value As Date)

            mdtmDOBorAdoptionCertIssued = value

        End Set
    End Property
    Public Property Adoption() As Boolean
        Get
            Adoption = mblnAdoption

        End Get
        Set(value As Boolean)

            mblnAdoption = value

        End Set
    End Property
    Public Property ExpectedDateofBirthOrAdoption() As Date
        Get
            ExpectedDateofBirthOrAdoption = mdtmExpectedDateofBirthOrAdoption

        End Get
        Set(value As Date)

            mdtmExpectedDateofBirthOrAdoption = value

        End Set
    End Property
    Public Property ActualDateofBirthOrAdoption() As Date
        Get
            ActualDateofBirthOrAdoption = mdtmActualDateofBirthOrAdoption

        End Get
        Set(value As Date)

            mdtmActualDateofBirthOrAdoption = value

        End Set
    End Property
    Public Property LeaveStartDate() As Date
        Get
            LeaveStartDate = mdtmLeaveStartDate

        End Get
        Set(value As Date)

            mdtmLeaveStartDate = value

        End Set
    End Property
    Public Property LeaveStopDate() As Date
        Get
            LeaveStopDate = mdtmLeaveStopDate

        End Get
        Set(value As Date)

            mdtmLeaveStopDate = value

        End Set
    End Property
    Public Property DeclarationProvided() As Boolean
        Get
            DeclarationProvided = mblnDeclarationProvided

        End Get
        Set(value As Boolean)

            mblnDeclarationProvided = value

        End Set
    End Property
    Public Property BasicPayAdjustmentType() As Long
        Get
            BasicPayAdjustmentType = mlngBasicPayAdjustmentType

        End Get
        Set(value As Long)

            mlngBasicPayAdjustmentType = value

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
    Public Property LELOfCurrentTaxYear() As Double
        Get
            LELOfCurrentTaxYear = mdblLELOfCurrentTaxYear

        End Get
        Set(value As Double)

            mdblLELOfCurrentTaxYear = value

        End Set
    End Property
    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog

        End Get
        Set(value As Long)

            mlngFKRTILog = value

        End Set
    End Property
    Public Property FPSStatus() As String
        Get
            FPSStatus = mstrFPSStatus

        End Get
        Set(value As String)

            mstrFPSStatus = value

        End Set
    End Property
End Class
