' Carries one GL code line as plain properties: division, department and location keys with their
' names, a company name, GL type and event texts, the GL code and its full form, tax year, pay
' frequency and period, a description, hours and an amount. Every property reads or writes its own
' private field with no checks or conversion. No property is derived from another, and the
' constructor sets nothing, so each field holds its type default until a caller assigns it, for
' instance on the empty object clsTempGLCodes.Add returns.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempGLCode")> _
Public Class clsTempGLCode

    Private Const mstr_MODULE_NAME As String = "clsTempGLCode"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mlngPKTempGLCode As Long
    ''' <summary>
    ''' The three foreign keys are Long, 64-bit in .NET, and read 0 until set; DivisionName,
    ''' DepartmentName and LocationName are separate fields, not looked up from these keys.
    ''' </summary>
    Private mlngFKDivision As Long
    Private mlngFKDepartment As Long
    Private mlngFKLocation As Long
    ''' <summary>
    ''' GLTypeEvent and GLCodeEvent are two separate text fields; neither is set from the other.
    ''' </summary>
    Private mstrGLTypeEvent As String
    Private mstrDepartmentName As String
    Private mstrDivisionName As String
    Private mstrLocationName As String
    ''' <summary>
    ''' GLCode and FullGLCode are stored independently: setting one never updates the other, so a
    ''' caller changing one has to set the other itself if they should match.
    ''' </summary>
    Private mstrGLCode As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' Tax year, pay frequency and pay period are held as text exactly as given; nothing here
    ''' parses them into numbers or checks their range.
    ''' </summary>
    Private mstrTaxYear As String
    ''' <summary>
    ''' Amount and Hours are independent Doubles defaulting to 0; no total or rate is computed from
    ''' them.
    ''' </summary>
    Private mdblAmount As Double
    Private mstrPayFrequency As String
    Private mstrPayPeriod As String
    Private mstrDescription As String
    Private mstrGLCodeEvent As String
    Private mdblHours As Double
    Private mstrFullGLCode As String

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Class methods and properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' Only runs the base constructor, so the string fields start as Nothing and calling a
        ' String method on one before it is set raises a null reference error.
        MyBase.New()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Property PKTempGLCode() As Long
        Get
            PKTempGLCode = mlngPKTempGLCode
        End Get
        Set(ByVal plngPKTempGLCode As Long)
            ' The key is accepted as given, with no uniqueness check across records.
            mlngPKTempGLCode = plngPKTempGLCode
        End Set
    End Property

    Public Property FKDivision() As Long
        Get
            FKDivision = mlngFKDivision
        End Get
        Set(ByVal plngFKDivision As Long)
            mlngFKDivision = plngFKDivision
        End Set
    End Property

    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal plngFKDepartment As Long)
            mlngFKDepartment = plngFKDepartment
        End Set
    End Property

    Public Property FKLocation() As Long
        Get
            FKLocation = mlngFKLocation
        End Get
        Set(ByVal plngFKLocation As Long)
            mlngFKLocation = plngFKLocation
        End Set
    End Property

    Public Property GLTypeEvent() As String
        Get
            GLTypeEvent = mstrGLTypeEvent
        End Get
        Set(ByVal pstrGLTypeEvent As String)
            mstrGLTypeEvent = pstrGLTypeEvent
        End Set
    End Property

    Public Property DepartmentName() As String
        Get
            DepartmentName = mstrDepartmentName
        End Get
        Set(ByVal pstrDepartmentName As String)
            mstrDepartmentName = pstrDepartmentName
        End Set
    End Property

    Public Property DivisionName() As String
        Get
            DivisionName = mstrDivisionName
        End Get
        Set(ByVal pstrDivisionName As String)
            mstrDivisionName = pstrDivisionName
        End Set
    End Property

    Public Property LocationName() As String
        Get
            LocationName = mstrLocationName
        End Get
        Set(ByVal pstrLocationName As String)
            mstrLocationName = pstrLocationName
        End Set
    End Property

    Public Property GLCode() As String
        Get
            GLCode = mstrGLCode
        End Get
        Set(ByVal pstrGLCode As String)
            mstrGLCode = pstrGLCode
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal pstrCompanyName As String)
            mstrCompanyName = pstrCompanyName
        End Set
    End Property

    Public Property TaxYear() As String
        Get
            TaxYear = mstrTaxYear
        End Get
        Set(ByVal pstrTaxYear As String)
            mstrTaxYear = pstrTaxYear
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal pdblAmount As Double)
            mdblAmount = pdblAmount
        End Set
    End Property

    Public Property PayFrequency() As String
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(ByVal pstrPayFrequency As String)
            mstrPayFrequency = pstrPayFrequency
        End Set
    End Property

    Public Property PayPeriod() As String
        Get
            PayPeriod = mstrPayPeriod
        End Get
        Set(ByVal pstrPayPeriod As String)
            mstrPayPeriod = pstrPayPeriod
        End Set
    End Property

    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal pstrDescription As String)
            mstrDescription = pstrDescription
        End Set
    End Property

    Public Property GLCodeEvent() As String
        Get
            GLCodeEvent = mstrGLCodeEvent
        End Get
        Set(ByVal pstrGLCodeEvent As String)
            mstrGLCodeEvent = pstrGLCodeEvent
        End Set
    End Property

    Public Property Hours() As Double
        Get
            Hours = mdblHours
        End Get
        Set(ByVal pdblHours As Double)
            mdblHours = pdblHours
        End Set
    End Property

    Public Property FullGLCode() As String
        Get
            FullGLCode = mstrFullGLCode
        End Get
        Set(ByVal pstrFullGLCode As String)
            mstrFullGLCode = pstrFullGLCode
        End Set
    End Property

End Class
