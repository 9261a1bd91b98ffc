' Carries one temporary general-ledger line: division, department and location keys with their
' names, a GL code and a full GL code, company name, tax year, pay frequency and period, a
' description, two event labels, hours and an amount. Each property stores and returns its own
' field. Names, keys and codes are kept only as supplied, and no property derives one from another
' or checks that they agree. clsTempGLCodes.Add creates instances and returns the object it
' stores, so values set afterwards are visible through that collection.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempGLCode")> Public Class clsTempGLCode

    Private Const mstr_MODULE_NAME As String = "clsTempGLCode"

    ''' <summary>
    ''' Long keys are 64-bit and read 0 until assigned; strings start as Nothing.
    ''' </summary>
    Private mlngPKTempGLCode As Long
    Private mlngFKDivision As Long
    Private mlngFKDepartment As Long
    Private mlngFKLocation As Long
    ''' <summary>
    ''' GLTypeEvent and GLCodeEvent are independent strings; setting one never touches the other.
    ''' </summary>
    Private mstrGLTypeEvent As String
    Private mstrDepartmentName As String
    Private mstrDivisionName As String
    Private mstrLocationName As String
    Private mstrGLCode As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' Tax year, pay frequency and pay period are held as text, so they compare as strings: "10"
    ''' sorts before "9".
    ''' </summary>
    Private mstrTaxYear As String
    ''' <summary>
    ''' Amount and Hours are Doubles, so sums over many lines can drift by tiny fractions; round
    ''' before posting or comparing totals.
    ''' </summary>
    Private mdblAmount As Double
    Private mstrPayFrequency As String
    Private mstrPayPeriod As String
    Private mstrDescription As String
    Private mstrGLCodeEvent As String
    Private mdblHours As Double
    ''' <summary>
    ''' FullGLCode is assigned on its own, so changing GLCode or the division, department or
    ''' location keys leaves it unchanged.
    ''' </summary>
    Private mstrFullGLCode As String

    Public Property PKTempGLCode() As Long
        Get
            PKTempGLCode = mlngPKTempGLCode
        End Get
        Set(ByVal Value As Long)
            mlngPKTempGLCode = Value
        End Set
    End Property
    Public Property FKDivision() As Long
        Get
            FKDivision = mlngFKDivision
        End Get
        Set(ByVal Value As Long)
            mlngFKDivision = Value
        End Set
    End Property
    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal Value As Long)
            mlngFKDepartment = Value
        End Set
    End Property
    Public Property FKLocation() As Long
        Get
            FKLocation = mlngFKLocation
        End Get
        Set(ByVal Value As Long)
            mlngFKLocation = Value
        End Set
    End Property

    Public Property GLTypeEvent() As String
        Get
            GLTypeEvent = mstrGLTypeEvent
        End Get
        Set(ByVal Value As String)
            mstrGLTypeEvent = Value
        End Set
    End Property
    ''' <summary>
    ''' Names are stored beside their keys without any lookup, so DepartmentName can disagree with
    ''' FKDepartment if only one of them is updated; the same holds for division and location.
    ''' </summary>
    Public Property DepartmentName() As String
        Get
            DepartmentName = mstrDepartmentName
        End Get
        Set(ByVal Value As String)
            mstrDepartmentName = Value
        End Set
    End Property
    Public Property DivisionName() As String
        Get
            DivisionName = mstrDivisionName
        End Get
        Set(ByVal Value As String)
            mstrDivisionName = Value
        End Set
    End Property
    Public Property LocationName() As String
        Get
            LocationName = mstrLocationName
        End Get
        Set(ByVal Value As String)
            mstrLocationName = Value
        End Set
    End Property
    Public Property GLCode() As String
        Get
            GLCode = mstrGLCode
        End Get
        Set(ByVal Value As String)
            mstrGLCode = Value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property
    Public Property TaxYear() As String
        Get
            TaxYear = mstrTaxYear
        End Get
        Set(ByVal Value As String)
            mstrTaxYear = Value
        End Set
    End Property
    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal Value As Double)
            mdblAmount = Value
        End Set
    End Property
    Public Property PayFrequency() As String
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(ByVal Value As String)
            mstrPayFrequency = Value
        End Set
    End Property
    Public Property PayPeriod() As String
        Get
            PayPeriod = mstrPayPeriod
        End Get
        Set(ByVal Value As String)
            mstrPayPeriod = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal Value As String)
            mstrDescription = Value
        End Set
    End Property
    Public Property GLCodeEvent() As String
        Get
            GLCodeEvent = mstrGLCodeEvent
        End Get
        Set(ByVal Value As String)
            mstrGLCodeEvent = Value
        End Set
    End Property
    Public Property Hours() As Double
        Get
            Hours = mdblHours
        End Get
        Set(ByVal Value As Double)
            mdblHours = Value
        End Set
    End Property

    Public Property FullGLCode() As String
        Get
            FullGLCode = mstrFullGLCode
        End Get
        Set(ByVal Value As String)
            mstrFullGLCode = Value
        End Set
    End Property

End Class
