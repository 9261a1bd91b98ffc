' Holds one employee row with a key, the employee number and name, and a previous and a new rate.
' Properties read and write their private fields directly with no checks. The constructor leaves
' all fields at their defaults: 0 for the numbers and Nothing for the strings.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempBulkPayment_NET.clsTempBulkPayment")> _
Public Class clsTempBulkPayment

    Private Const mstr_MODULE_NAME As String = "clsTempBulkPayment"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mlngPKTempBulkPayment As Integer
    ''' <summary>
    ''' Both employee fields start as Nothing, so String methods called on them before they are set
    ''' raise a null reference error.
    ''' </summary>
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    ''' <summary>
    ''' The two rates are independent Doubles; nothing here works out the difference between them or
    ''' requires NewRate to differ from PreviousRate.
    ''' </summary>
    Private mdblPreviousRate As Double
    Private mdblNewRate As Double

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Class methods and properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Property PKTempBulkPayment() As Integer
        Get
            PKTempBulkPayment = mlngPKTempBulkPayment
        End Get
        Set(ByVal plngPKTempBulkPayment As Integer)
            ' The key is a 32-bit Integer, so values beyond the Int32 range cannot be assigned.
            mlngPKTempBulkPayment = plngPKTempBulkPayment
        End Set
    End Property

    Public Property EmployeeNumber() As String
        Get
            EmployeeNumber = mstrEmployeeNumber
        End Get
        Set(ByVal pstrEmployeeNumber As String)
            mstrEmployeeNumber = pstrEmployeeNumber
        End Set
    End Property

    Public Property EmployeeName() As String
        Get
            EmployeeName = mstrEmployeeName
        End Get
        Set(ByVal pstrEmployeeName As String)
            mstrEmployeeName = pstrEmployeeName
        End Set
    End Property

    Public Property PreviousRate() As Double
        Get
            PreviousRate = mdblPreviousRate
        End Get
        Set(ByVal pdblPreviousRate As Double)
            mdblPreviousRate = pdblPreviousRate
        End Set
    End Property

    Public Property NewRate() As Double
        Get
            NewRate = mdblNewRate
        End Get
        Set(ByVal pdblNewRate As Double)
            ' Any Double is accepted, including zero and negative rates; no range is checked.
            mdblNewRate = pdblNewRate
        End Set
    End Property

End Class
