' Holds one temporary row for a bulk pay-rate change: a key, the employee number and name, and the
' previous and new rates, each stored exactly as given. The class never compares the two rates or
' works out their difference; callers must do that.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempBulkPayment_NET.clsTempBulkPayment")> Public Class clsTempBulkPayment

    Private Const mstr_MODULE_NAME As String = "clsTempBulkPayment"

    ''' <summary>
    ''' A 32-bit Integer, so keys must stay within 2,147,483,647.
    ''' </summary>
    Private mlngPKTempBulkPayment As Integer
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    Private mdblPreviousRate As Double
    Private mdblNewRate As Double

    Public Property PKTempBulkPayment() As Integer
        Get
            PKTempBulkPayment = mlngPKTempBulkPayment
        End Get
        Set(ByVal Value As Integer)
            mlngPKTempBulkPayment = Value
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
    ''' <summary>
    ''' Rates are Doubles: a previous rate of 10.10 and a new rate of 10.20 subtract to
    ''' 0.09999999999999964, not 0.10, so round any derived difference.
    ''' </summary>
    Public Property PreviousRate() As Double
        Get
            PreviousRate = mdblPreviousRate
        End Get
        Set(ByVal Value As Double)
            mdblPreviousRate = Value
        End Set
    End Property
    Public Property NewRate() As Double
        Get
            NewRate = mdblNewRate
        End Get
        Set(ByVal Value As Double)
            mdblNewRate = Value
        End Set
    End Property
End Class
