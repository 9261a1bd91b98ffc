' Holds one row of employee values: a key, the employee's number and name, a description and an
' amount. Each property simply reads or writes its own private field with no validation. The
' constructor leaves every field at its default: 0 for the numbers and Nothing for the strings.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempBulkEmpAddDed_NET.clsTempBulkEmpAddDed")> _
Public Class clsTempBulkEmpAddDed

    Private Const mstr_MODULE_NAME As String = "clsTempBulkEmpAddDed"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mlngPKTempBulkEmpAddDed As Integer
    ''' <summary>
    ''' The employee number is kept as text exactly as given, so leading zeros and any spacing are
    ''' preserved.
    ''' </summary>
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    Private mstrDescription As String
    ''' <summary>
    ''' The amount is a Double stored as passed, so zero or negative amounts are kept as they are.
    ''' </summary>
    Private mdblAmount As Double

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Class methods and properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Property PKTempBulkEmpAddDed() As Integer
        Get
            PKTempBulkEmpAddDed = mlngPKTempBulkEmpAddDed
        End Get
        Set(ByVal plngPKTempBulkEmpAddDed As Integer)
            ' The key is a 32-bit Integer, so a value beyond the Int32 range cannot be assigned to
            ' it.
            mlngPKTempBulkEmpAddDed = plngPKTempBulkEmpAddDed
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

    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal pstrDescription As String)
            ' Unset strings return Nothing, so a String method called on Description before it is
            ' set raises a null reference error.
            mstrDescription = pstrDescription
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

End Class
