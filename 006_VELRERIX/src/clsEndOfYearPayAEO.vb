' Holds one set of values as private fields behind read/write properties, with no logic beyond get
' and set; the ProgId attribute exposes the class to COM under the name shown.
Imports NORSAVELDA
Imports System.Runtime.InteropServices

<ProgId("clsEndOfYearPayAEO_NET.clsEndOfYearPayAEO")> Public Class clsEndOfYearPayAEO
    Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEO"

    ''' <summary>
    ''' Despite the lng prefix, these two fields are 32-bit Integer, so they hold about -2.1e9 to
    ''' 2.1e9; converting a Long outside that range to either one raises an OverflowException.
    ''' </summary>
    Private mlngPKEndOfYearPayAEO As Integer
    Private mlngFKEmployeeAEO As Integer
    ''' <summary>
    ''' The four Double amounts are independent: none is calculated from another, and each accepts
    ''' negative values.
    ''' </summary>
    Private mdblBFLoanAmount As Double
    Private mdblBFLoanDeduction As Double
    Private mdblCFDeficitAmount As Double
    Private mdblCFPERAmount As Double

    Property PKEndOfYearPayAEO() As Integer
        Get
            PKEndOfYearPayAEO = mlngPKEndOfYearPayAEO
        End Get
        Set(ByVal lngValue As Integer)
            mlngPKEndOfYearPayAEO = lngValue
        End Set
    End Property

    Property FKEmployeeAEO() As Integer
        Get
            FKEmployeeAEO = mlngFKEmployeeAEO
        End Get
        Set(ByVal lngValue As Integer)
            mlngFKEmployeeAEO = lngValue
        End Set
    End Property

    Property BFLoanAmount() As Double
        Get
            BFLoanAmount = mdblBFLoanAmount
        End Get
        Set(ByVal lngValue As Double)
            mdblBFLoanAmount = lngValue
        End Set
    End Property

    Property BFLoanDeduction() As Double
        Get
            BFLoanDeduction = mdblBFLoanDeduction
        End Get
        Set(ByVal lngValue As Double)
            mdblBFLoanDeduction = lngValue
        End Set
    End Property

    Property CFDeficitAmount() As Double
        Get
            CFDeficitAmount = mdblCFDeficitAmount
        End Get
        Set(ByVal lngValue As Double)
            mdblCFDeficitAmount = lngValue
        End Set
    End Property

    Property CFPERAmount() As Double
        Get
            CFPERAmount = mdblCFPERAmount
        End Get
        Set(ByVal lngValue As Double)
            mdblCFPERAmount = lngValue
        End Set
    End Property
End Class
