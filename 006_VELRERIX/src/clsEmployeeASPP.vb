' Holds one ASPP record in private fields, each exposed by a read-write property that returns the
' field on Get and stores the argument on Set, with no checks. clsEmployeeASPPs.Add creates each
' instance, places it in that class's Collection and returns it for the caller to fill. No
' property touches another field, so pairs such as Adoption and the birth-or-adoption dates, or
' Deceased and DateOfDeath, agree only if the caller sets them to agree.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' COM callers that create the class late-bound must use this ProgId string exactly; it is set by
''' the attribute, not taken from the class name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsEmployeeASPP")> _
Public Class clsEmployeeASPP
    'object representation of columns in the associated database table, tblEmployeeASPP
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeASPP"

    ''' <summary>
    ''' Long in VB.NET is 64-bit, so these keys accept values above 2,147,483,647; copying one into
    ''' a 32-bit Integer such as clsEmployeeAEO.FKEmployee raises OverflowException once it passes
    ''' that limit.
    ''' </summary>
    Private mlngPKEmployeeASPP As Long
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' Dates start at Date.MinValue, so an unset date reads back as that value, and a caller
    ''' testing for a missing date must compare against it.
    ''' </summary>
    Private mdtmDOBorAdoptionCertIssued As Date
    ''' <summary>
    ''' False until set; under Option Strict Off a numeric assignment converts, so 0 gives False and
    ''' 1 or -1 gives True.
    ''' </summary>
    Private mblnAdoption As Boolean
    Private mdtmExpectedDateofBirthOrAdoption As Date
    ''' <summary>
    ''' Expected and actual dates are kept apart; setting ActualDateofBirthOrAdoption leaves
    ''' ExpectedDateofBirthOrAdoption unchanged.
    ''' </summary>
    Private mdtmActualDateofBirthOrAdoption As Date
    Private mdtmLeaveStartDate As Date
    ''' <summary>
    ''' Nothing here checks that LeaveStopDate falls on or after LeaveStartDate; a stop date earlier
    ''' than the start date is stored as given.
    ''' </summary>
    Private mdtmLeaveStopDate As Date
    Private mblnSelfCertSlipProvided As Boolean
    ''' <summary>
    ''' Strings start as Nothing until assigned, so member calls such as Trim on an unset name raise
    ''' NullReferenceException.
    ''' </summary>
    Private mstrSurname As String
    Private mstrForenames As String
    ''' <summary>
    ''' The four address lines and PostCode are separate fields; nothing here joins, orders or
    ''' validates them, so callers read and write each line by its number.
    ''' </summary>
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    ''' <summary>
    ''' Stored exactly as assigned: no trimming, case change or format check happens in this class.
    ''' </summary>
    Private mstrNINumber As String
    Private mdtmSMPStartDate As Date
    Private mdtmReturnToWorkDate As Date
    ''' <summary>
    ''' The employer's name and address block mirror the employee fields above and are equally
    ''' unchecked.
    ''' </summary>
    Private mstrEmployersCompanyName As String
    Private mstrEmployerAddress1 As String
    Private mstrEmployerAddress2 As String
    Private mstrEmployerAddress3 As String
    Private mstrEmployerAddress4 As String
    ''' <summary>
    ''' Deceased and DateOfDeath are independent; with Deceased False, DateOfDeath still holds
    ''' whatever was last assigned, or Date.MinValue if it was never set.
    ''' </summary>
    Private mblnDeceased As Boolean
    Private mdtmDateOfDeath As Date
    ''' <summary>
    ''' Held as a bare Long; the class gives its values no meaning and accepts any number, including
    ''' 0 and negatives.
    ''' </summary>
    Private mlngBasicPayAdjustmentType As Long
    ''' <summary>
    ''' Earnings are Double; under Option Strict Off a string such as "250.75" assigned to the
    ''' property becomes 250.75, while a non-numeric string raises InvalidCastException.
    ''' </summary>
    Private mdblAverageWeeklyEarnings As Double
    Private mdblLELOfCurrentTaxYear As Double
    Private mstrPostCode As String
    Private mstrEmployerPostCode As String
    ''' <summary>
    ''' Any Long is accepted; no range check limits the week number stored here.
    ''' </summary>
    Private mlngLatestWeekNo As Long
    Private mlngFKRTILog As Long
    ''' <summary>
    ''' Free text, stored without any check against a fixed list of values.
    ''' </summary>
    Private mstrFPSStatus As String

    Public Property PKEmployeeASPP() As Long
        Get
            ' Assigning to the property's own name inside Get sets the value Get returns; every
            ' getter in the class uses this form.
            PKEmployeeASPP = mlngPKEmployeeASPP
        End Get
        Set(ByVal Value As Long)
            mlngPKEmployeeASPP = Value
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property
    Public Property DOBorAdoptionCertIssued() As Date
        Get
            DOBorAdoptionCertIssued = mdtmDOBorAdoptionCertIssued
        End Get
        Set(ByVal Value As Date)
            mdtmDOBorAdoptionCertIssued = Value
        End Set
    End Property
    Public Property Adoption() As Boolean
        Get
            Adoption = mblnAdoption
        End Get
        Set(ByVal Value As Boolean)
            mblnAdoption = Value
        End Set
    End Property
    Public Property ExpectedDateofBirthOrAdoption() As Date
        Get
            ExpectedDateofBirthOrAdoption = mdtmExpectedDateofBirthOrAdoption
        End Get
        Set(ByVal Value As Date)
            mdtmExpectedDateofBirthOrAdoption = Value
        End Set
    End Property
    Public Property ActualDateofBirthOrAdoption() As Date
        Get
            ActualDateofBirthOrAdoption = mdtmActualDateofBirthOrAdoption
        End Get
        Set(ByVal Value As Date)
            mdtmActualDateofBirthOrAdoption = Value
        End Set
    End Property
    Public Property LeaveStartDate() As Date
        Get
            LeaveStartDate = mdtmLeaveStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmLeaveStartDate = Value
        End Set
    End Property
    Public Property LeaveStopDate() As Date
        Get
            LeaveStopDate = mdtmLeaveStopDate
        End Get
        Set(ByVal Value As Date)
            mdtmLeaveStopDate = Value
        End Set
    End Property
    Public Property SelfCertSlipProvided() As Boolean
        Get
            SelfCertSlipProvided = mblnSelfCertSlipProvided
        End Get
        Set(ByVal Value As Boolean)
            mblnSelfCertSlipProvided = Value
        End Set
    End Property
    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal Value As String)
            mstrSurname = Value
        End Set
    End Property
    Public Property Forenames() As String
        Get
            Forenames = mstrForenames
        End Get
        Set(ByVal Value As String)
            mstrForenames = Value
        End Set
    End Property
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal Value As String)
            mstrAddress1 = Value
        End Set
    End Property
    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal Value As String)
            mstrAddress2 = Value
        End Set
    End Property
    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal Value As String)
            mstrAddress3 = Value
        End Set
    End Property
    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal Value As String)
            mstrAddress4 = Value
        End Set
    End Property
    Public Property NINumber() As String
        Get
            NINumber = mstrNINumber
        End Get
        Set(ByVal Value As String)
            mstrNINumber = Value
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
    Public Property ReturnToWorkDate() As Date
        Get
            ReturnToWorkDate = mdtmReturnToWorkDate
        End Get
        Set(ByVal Value As Date)
            mdtmReturnToWorkDate = Value
        End Set
    End Property
    Public Property EmployersCompanyName() As String
        Get
            EmployersCompanyName = mstrEmployersCompanyName
        End Get
        Set(ByVal Value As String)
            mstrEmployersCompanyName = Value
        End Set
    End Property
    Public Property EmployerAddress1() As String
        Get
            EmployerAddress1 = mstrEmployerAddress1
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress1 = Value
        End Set
    End Property
    Public Property EmployerAddress2() As String
        Get
            EmployerAddress2 = mstrEmployerAddress2
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress2 = Value
        End Set
    End Property
    Public Property EmployerAddress3() As String
        Get
            EmployerAddress3 = mstrEmployerAddress3
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress3 = Value
        End Set
    End Property
    Public Property EmployerAddress4() As String
        Get
            EmployerAddress4 = mstrEmployerAddress4
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress4 = Value
        End Set
    End Property
    Public Property Deceased() As Boolean
        Get
            Deceased = mblnDeceased
        End Get
        Set(ByVal Value As Boolean)
            mblnDeceased = Value
        End Set
    End Property
    Public Property DateOfDeath() As Date
        Get
            DateOfDeath = mdtmDateOfDeath
        End Get
        Set(ByVal Value As Date)
            mdtmDateOfDeath = Value
        End Set
    End Property
    Public Property BasicPayAdjustmentType() As Long
        Get
            BasicPayAdjustmentType = mlngBasicPayAdjustmentType
        End Get
        Set(ByVal Value As Long)
            mlngBasicPayAdjustmentType = Value
        End Set
    End Property
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarnings = Value
        End Set
    End Property
    Public Property LELOfCurrentTaxYear() As Double
        Get
            LELOfCurrentTaxYear = mdblLELOfCurrentTaxYear
        End Get
        Set(ByVal Value As Double)
            mdblLELOfCurrentTaxYear = Value
        End Set
    End Property
    Public Property PostCode() As String
        Get
            PostCode = mstrPostCode
        End Get
        Set(ByVal Value As String)
            mstrPostCode = Value
        End Set
    End Property
    Public Property EmployerPostCode() As String
        Get
            EmployerPostCode = mstrEmployerPostCode
        End Get
        Set(ByVal Value As String)
            mstrEmployerPostCode = Value
        End Set
    End Property
    Public Property LatestWeekNo() As Long
        Get
            LatestWeekNo = mlngLatestWeekNo
        End Get
        Set(ByVal Value As Long)
            mlngLatestWeekNo = Value
        End Set
    End Property
    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal Value As Long)
            mlngFKRTILog = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every property in the class, FPSStatus has no side effects: setting it does not change
    ''' FKRTILog or any other field.
    ''' </summary>
    Public Property FPSStatus() As String
        Get
            FPSStatus = mstrFPSStatus
        End Get
        Set(ByVal Value As String)
            mstrFPSStatus = Value
        End Set
    End Property

End Class
