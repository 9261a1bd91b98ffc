' Holds one employee's leave record as a plain property bag: every public property reads or writes
' one private field with no validation, defaulting or derivation. clsEmployeeASPPs.Add creates
' each instance empty, stores it in its Collection (under a key when one is given) and returns it
' for the caller to fill in. Personal and employer details are kept as separate address lines and
' post codes, never composed into one string. Related values, such as the adoption flag and its
' dates, the deceased flag and date of death, or the leave start and stop dates, are not checked
' against each other here, so the caller keeps them consistent.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId string sets the COM name used to create this class when the assembly is
''' COM-registered; it is set independently of the class name, so the two need not match.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsEmployeeASPP")> Public Class clsEmployeeASPP
    Private Const mstr_MODULE_NAME As String = "clsEmployeeASPP"

    ''' <summary>
    ''' Keys and numeric codes here are Long (64-bit), so they hold any Integer key without
    ''' conversion; all start at 0.
    ''' </summary>
    Private mlngPKEmployeeASPP                                                  As Long
    Private mlngFKEmployee                                                      As Long
    ''' <summary>
    ''' Date fields start at the Date type's default value until assigned, the same value a
    ''' comparison with Nothing checks for.
    ''' </summary>
    Private mdtmDOBorAdoptionCertIssued                                         As Date
    ''' <summary>
    ''' No separate date fields exist for the two cases; this flag alone tells them apart, and
    ''' changing it leaves the stored dates untouched.
    ''' </summary>
    Private mblnAdoption                                                        As Boolean
    Private mdtmExpectedDateofBirthOrAdoption                                   As Date
    Private mdtmActualDateofBirthOrAdoption                                     As Date
    ''' <summary>
    ''' No order between LeaveStartDate and LeaveStopDate is enforced; a stop date earlier than the
    ''' start date is stored as given.
    ''' </summary>
    Private mdtmLeaveStartDate                                                  As Date
    Private mdtmLeaveStopDate                                                   As Date
    Private mblnSelfCertSlipProvided                                            As Boolean
    ''' <summary>
    ''' String fields are Nothing until assigned, not empty strings, so callers that use instance
    ''' methods on the getters' results must check first.
    ''' </summary>
    Private mstrSurname                                                         As String
    Private mstrForenames                                                       As String
    ''' <summary>
    ''' The four address lines are kept apart; nothing trims, joins or checks them, so a blank
    ''' middle line stays blank and later lines do not shift up.
    ''' </summary>
    Private mstrAddress1                                                        As String
    Private mstrAddress2                                                        As String
    Private mstrAddress3                                                        As String
    Private mstrAddress4                                                        As String
    ''' <summary>
    ''' Stored verbatim, with no format check and no change to case or spacing.
    ''' </summary>
    Private mstrNINumber                                                        As String
    Private mdtmSMPStartDate                                                    As Date
    Private mdtmReturnToWorkDate                                                As Date
    Private mstrEmployersCompanyName                                            As String
    Private mstrEmployerAddress1                                                As String
    Private mstrEmployerAddress2                                                As String
    Private mstrEmployerAddress3                                                As String
    Private mstrEmployerAddress4                                                As String
    ''' <summary>
    ''' Deceased and DateOfDeath are independent, so clearing the flag leaves any stored date in
    ''' place.
    ''' </summary>
    Private mblnDeceased                                                        As Boolean
    Private mdtmDateOfDeath                                                     As Date
    ''' <summary>
    ''' A numeric code whose meanings are not defined in this class; any Long, including 0 or
    ''' negatives, is accepted.
    ''' </summary>
    Private mlngBasicPayAdjustmentType                                          As Long
    ''' <summary>
    ''' AverageWeeklyEarnings and LELOfCurrentTaxYear are stored as given; no comparison between
    ''' them happens here, so any threshold test belongs to the caller.
    ''' </summary>
    Private mdblAverageWeeklyEarnings                                           As Double
    Private mdblLELOfCurrentTaxYear                                             As Double
    Private mstrPostCode                                                        As String
    Private mstrEmployerPostCode                                                As String
    ''' <summary>
    ''' Any Long is accepted here, including 0 or negative values; no range of week numbers is
    ''' enforced.
    ''' </summary>
    Private mlngLatestWeekNo                                                    As Long
    ''' <summary>
    ''' FKRTILog and FPSStatus are set separately; linking a log record does not change the status
    ''' text, or the other way round.
    ''' </summary>
    Private mlngFKRTILog                                                        As Long
    Private mstrFPSStatus                                                       As String

    Public Property PKEmployeeASPP() As Long
        Get
            PKEmployeeASPP = mlngPKEmployeeASPP
        End Get
        Set(ByVal vlngPKEmployeeASPP As Long)
            mlngPKEmployeeASPP = vlngPKEmployeeASPP
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngFKEmployee As Long)
            mlngFKEmployee = vlngFKEmployee
        End Set
    End Property

    Public Property DOBorAdoptionCertIssued() As Date
        Get
            DOBorAdoptionCertIssued = mdtmDOBorAdoptionCertIssued
        End Get
        Set(ByVal vdtmDOBorAdoptionCertIssued As Date)
            mdtmDOBorAdoptionCertIssued = vdtmDOBorAdoptionCertIssued
        End Set
    End Property

    Public Property Adoption() As Boolean
        Get
            Adoption = mblnAdoption
        End Get
        Set(ByVal vblnAdoption As Boolean)
            mblnAdoption = vblnAdoption
        End Set
    End Property

    Public Property ExpectedDateofBirthOrAdoption() As Date
        Get
            ExpectedDateofBirthOrAdoption = mdtmExpectedDateofBirthOrAdoption
        End Get
        Set(ByVal vdtmExpectedDateofBirthOrAdoption As Date)
            mdtmExpectedDateofBirthOrAdoption = vdtmExpectedDateofBirthOrAdoption
        End Set
    End Property

    Public Property ActualDateofBirthOrAdoption() As Date
        Get
            ActualDateofBirthOrAdoption = mdtmActualDateofBirthOrAdoption
        End Get
        Set(ByVal vdtmActualDateofBirthOrAdoption As Date)
            mdtmActualDateofBirthOrAdoption = vdtmActualDateofBirthOrAdoption
        End Set
    End Property

    Public Property LeaveStartDate() As Date
        Get
            LeaveStartDate = mdtmLeaveStartDate
        End Get
        Set(ByVal vdtmLeaveStartDate As Date)
            mdtmLeaveStartDate = vdtmLeaveStartDate
        End Set
    End Property

    Public Property LeaveStopDate() As Date
        Get
            LeaveStopDate = mdtmLeaveStopDate
        End Get
        Set(ByVal vdtmLeaveStopDate As Date)
            mdtmLeaveStopDate = vdtmLeaveStopDate
        End Set
    End Property

    Public Property SelfCertSlipProvided() As Boolean
        Get
            SelfCertSlipProvided = mblnSelfCertSlipProvided
        End Get
        Set(ByVal vblnSelfCertSlipProvided As Boolean)
            mblnSelfCertSlipProvided = vblnSelfCertSlipProvided
        End Set
    End Property

    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal vstrSurname As String)
            mstrSurname = vstrSurname
        End Set
    End Property

    Public Property Forenames() As String
        Get
            Forenames = mstrForenames
        End Get
        Set(ByVal vstrForenames As String)
            mstrForenames = vstrForenames
        End Set
    End Property

    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal vstrAddress1 As String)
            mstrAddress1 = vstrAddress1
        End Set
    End Property

    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal vstrAddress2 As String)
            mstrAddress2 = vstrAddress2
        End Set
    End Property

    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal vstrAddress3 As String)
            mstrAddress3 = vstrAddress3
        End Set
    End Property

    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal vstrAddress4 As String)
            mstrAddress4 = vstrAddress4
        End Set
    End Property

    ''' <summary>
    ''' Returns exactly what was last set, or Nothing if it was never set.
    ''' </summary>
    Public Property NINumber() As String
        Get
            NINumber = mstrNINumber
        End Get
        Set(ByVal vstrNINumber As String)
            mstrNINumber = vstrNINumber
        End Set
    End Property

    Public Property SMPStartDate() As Date
        Get
            SMPStartDate = mdtmSMPStartDate
        End Get
        Set(ByVal vdtmSMPStartDate As Date)
            mdtmSMPStartDate = vdtmSMPStartDate
        End Set
    End Property

    Public Property ReturnToWorkDate() As Date
        Get
            ReturnToWorkDate = mdtmReturnToWorkDate
        End Get
        Set(ByVal vdtmReturnToWorkDate As Date)
            mdtmReturnToWorkDate = vdtmReturnToWorkDate
        End Set
    End Property

    Public Property EmployersCompanyName() As String
        Get
            EmployersCompanyName = mstrEmployersCompanyName
        End Get
        Set(ByVal vstrEmployersCompanyName As String)
            mstrEmployersCompanyName = vstrEmployersCompanyName
        End Set
    End Property

    Public Property EmployerAddress1() As String
        Get
            EmployerAddress1 = mstrEmployerAddress1
        End Get
        Set(ByVal vstrEmployerAddress1 As String)
            mstrEmployerAddress1 = vstrEmployerAddress1
        End Set
    End Property

    Public Property EmployerAddress2() As String
        Get
            EmployerAddress2 = mstrEmployerAddress2
        End Get
        Set(ByVal vstrEmployerAddress2 As String)
            mstrEmployerAddress2 = vstrEmployerAddress2
        End Set
    End Property

    Public Property EmployerAddress3() As String
        Get
            EmployerAddress3 = mstrEmployerAddress3
        End Get
        Set(ByVal vstrEmployerAddress3 As String)
            mstrEmployerAddress3 = vstrEmployerAddress3
        End Set
    End Property

    Public Property EmployerAddress4() As String
        Get
            EmployerAddress4 = mstrEmployerAddress4
        End Get
        Set(ByVal vstrEmployerAddress4 As String)
            mstrEmployerAddress4 = vstrEmployerAddress4
        End Set
    End Property

    Public Property Deceased() As Boolean
        Get
            Deceased = mblnDeceased
        End Get
        Set(ByVal vblnDeceased As Boolean)
            mblnDeceased = vblnDeceased
        End Set
    End Property

    Public Property DateOfDeath() As Date
        Get
            DateOfDeath = mdtmDateOfDeath
        End Get
        Set(ByVal vdtmDateOfDeath As Date)
            mdtmDateOfDeath = vdtmDateOfDeath
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the code as given; no lookup confirms that it is a known adjustment type.
    ''' </summary>
    Public Property BasicPayAdjustmentType() As Long
        Get
            BasicPayAdjustmentType = mlngBasicPayAdjustmentType
        End Get
        Set(ByVal vlngBasicPayAdjustmentType As Long)
            mlngBasicPayAdjustmentType = vlngBasicPayAdjustmentType
        End Set
    End Property

    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal vdblAverageWeeklyEarnings As Double)
            mdblAverageWeeklyEarnings = vdblAverageWeeklyEarnings
        End Set
    End Property

    Public Property LELOfCurrentTaxYear() As Double
        Get
            LELOfCurrentTaxYear = mdblLELOfCurrentTaxYear
        End Get
        Set(ByVal vdblLELOfCurrentTaxYear As Double)
            mdblLELOfCurrentTaxYear = vdblLELOfCurrentTaxYear
        End Set
    End Property

    ''' <summary>
    ''' Post codes are kept apart from the address lines and are neither formatted nor validated.
    ''' </summary>
    Public Property PostCode() As String
        Get
            PostCode = mstrPostCode
        End Get
        Set(ByVal vstrPostCode As String)
            mstrPostCode = vstrPostCode
        End Set
    End Property

    Public Property EmployerPostCode() As String
        Get
            EmployerPostCode = mstrEmployerPostCode
        End Get
        Set(ByVal vstrEmployerPostCode As String)
            mstrEmployerPostCode = vstrEmployerPostCode
        End Set
    End Property

    ''' <summary>
    ''' Reading this before any assignment returns 0, which a caller cannot tell from an explicit
    ''' week 0.
    ''' </summary>
    Public Property LatestWeekNo() As Long
        Get
            LatestWeekNo = mlngLatestWeekNo
        End Get
        Set(ByVal vlngLatestWeekNo As Long)
            mlngLatestWeekNo = vlngLatestWeekNo
        End Set
    End Property

    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal vlngFKRTILog As Long)
            mlngFKRTILog = vlngFKRTILog
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until a status has been assigned, since no default text is set anywhere in
    ''' the class.
    ''' </summary>
    Public Property FPSStatus() As String
        Get
            FPSStatus = mstrFPSStatus
        End Get
        Set(ByVal vstrFPSStatus As String)
            mstrFPSStatus = vstrFPSStatus
        End Set
    End Property

End Class
