Option Strict On
Option Explicit On

''' <summary>
''' One National Insurance breakdown row, linked to a clsEYU record through FKEYU. All values are
''' stored as given, with no arithmetic or checks.
''' </summary>
Public Class clsEYUNI

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsEYUNI"

    'local variable(s) to hold property value(s)
    Private mlngPKEYUNI As Long
    ''' <summary>
    ''' Long, the same type as clsEYU.PKEYU, so the value copies across without narrowing.
    ''' </summary>
    Private mlngFKEYU As Long
    Private mlngFKLUNICode As Long
    ''' <summary>
    ''' The band amounts from UptoLEL through UAPtoUEL are separate fields. No code here makes them
    ''' add up to GrossEarningsForNICs.
    ''' </summary>
    Private mdblUptoLEL As Double
    Private mdblLELtoPT As Double
    Private mdblPTtoUAP As Double
    Private mdblUAPtoUEL As Double
    ''' <summary>
    ''' Both contribution figures are Double, so round to two decimal places before summing many
    ''' rows or comparing against a filed total.
    ''' </summary>
    Private mdblEmployeeNI As Double
    Private mdblEmployerNI As Double
    ''' <summary>
    ''' Nothing until set, and its format is not validated.
    ''' </summary>
    Private mstrSCON As String
    Private mdblGrossEarningsForNICs As Double
    ''' <summary>
    ''' Stored independently of PTtoUAP and UAPtoUEL. Setting any one of these never updates the
    ''' others, so callers must keep them consistent.
    ''' </summary>
    Private mdblPTtoUEL As Double

    Public Property PKEYUNI() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PKEYUNI = mlngPKEYUNI
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngPKEYUNI = Value
        End Set
    End Property

    Public Property FKEYU() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKEYU = mlngFKEYU
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngFKEYU = Value
        End Set
    End Property

    Public Property FKLUNICode() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngFKLUNICode = Value
        End Set
    End Property

    Public Property UptoLEL() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            UptoLEL = mdblUptoLEL
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblUptoLEL = Value
        End Set
    End Property

    Public Property LELtoPT() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            LELtoPT = mdblLELtoPT
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblLELtoPT = Value
        End Set
    End Property

    Public Property PTtoUAP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PTtoUAP = mdblPTtoUAP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblPTtoUAP = Value
        End Set
    End Property

    Public Property UAPtoUEL() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            UAPtoUEL = mdblUAPtoUEL
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblUAPtoUEL = Value
        End Set
    End Property

    Public Property EmployeeNI() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            EmployeeNI = mdblEmployeeNI
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblEmployeeNI = Value
        End Set
    End Property

    Public Property EmployerNI() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            EmployerNI = mdblEmployerNI
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblEmployerNI = Value
        End Set
    End Property

    Public Property SCON() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SCON = mstrSCON
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrSCON = Value
        End Set
    End Property

    Public Property GrossEarningsForNICs() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            GrossEarningsForNICs = mdblGrossEarningsForNICs
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblGrossEarningsForNICs = Value
        End Set
    End Property

    Public Property PTtoUEL() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PTtoUEL = mdblPTtoUEL
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblPTtoUEL = Value
        End Set
    End Property

End Class
