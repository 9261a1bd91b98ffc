' Holds one temporary row for bulk employee additions or deductions: a key, the employee number
' and name, a description and an amount. Each value is kept in its own field and returned
' unchanged. clsTempBulkEmpAddDeds.Add creates instances and returns the stored object itself.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempBulkEmpAddDed_NET.clsTempBulkEmpAddDed")> Public Class clsTempBulkEmpAddDed

    Private Const mstr_MODULE_NAME As String = "clsTempBulkEmpAddDed"

    ''' <summary>
    ''' Despite the lng prefix this is a 32-bit Integer, so assigning a key above 2,147,483,647
    ''' raises an overflow.
    ''' </summary>
    Private mlngPKTempBulkEmpAddDed As Integer
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    Private mstrDescription As String
    Private mdblAmount As Double

    Public Property PKTempBulkEmpAddDed() As Integer
        Get
            PKTempBulkEmpAddDed = mlngPKTempBulkEmpAddDed
        End Get
        Set(ByVal Value As Integer)
            mlngPKTempBulkEmpAddDed = Value
        End Set
    End Property
    Public Property EmployeeNumber() As String
        Get
            EmployeeNumber = mstrEmployeeNumber
        End Get
        Set(ByVal Value As String)
            mstrEmployeeNumber = Value
        End Set
    End Property
    Public Property EmployeeName() As String
        Get
            EmployeeName = mstrEmployeeName
        End Get
        Set(ByVal Value As String)
            mstrEmployeeName = Value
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
    ''' <summary>
    ''' Amount is a Double, so a value such as 19.99 is held as the nearest binary fraction; round
    ''' it before comparing or totalling.
    ''' </summary>
    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal Value As Double)
            mdblAmount = Value
        End Set
    End Property
End Class
