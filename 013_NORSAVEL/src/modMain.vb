' Holds the module-wide constants and state: a module name, a timing flag, message texts for
' employee anomalies, a company count, and Win32 window and process values. The fields hold the
' left side and pending operator of a two-part calculation between calls. Because the module is
' declared Partial, its other parts share these private members.
Imports System.Data.SqlClient

Partial Friend Module modMain

#Region "                              Private mVariables"

    Private Const mstr_MODULE_NAME As String = "modMain"
    Private Const mbln_SHOW_TIMINGS As Boolean = True

#End Region

#Region "                      Calculation Fuction Variables"
    'Mainly due to non static nature of function FuncAmount
    'Caters for calculations like plus, minus etc..
    Private mdblFirstPartOfCalc As Double
    ''' <summary>
    ''' Read together with the Double above, this keeps the operator waiting to be applied once the
    ''' second operand of the calculation is known.
    ''' </summary>
    Private mstrArithmeticSymbol As String

#End Region

#Region "                      Anomaly Explanations"
    ''' <summary>
    ''' These are fixed messages explaining why an employee is flagged. Being Const, each is built
    ''' into the code that uses it and cannot change at run time.
    ''' </summary>
    Private Const mstr_ANOMALY_ONHOLD As String = "Employee is on hold"
    Private Const mstr_ANOMALY_TRADE_DISPUTE As String = "Employee is involved in a Trade Dispute"
    Private Const mstr_ANOMALY_LEAVER As String = "Employee has left the company"
    Private Const mstr_ANOMALY_RETIREE As String = "Employee has reached retirement age. NI Code may need to be changed."
    Private Const mstr_ANOMALY_NO_RATE_FOR_FACTORED_ADDITION As String = "Employee has no rate for factored addition"
    Private Const mstr_ANOMALY_ALREADY_PAID As String = "Employee has already been paid for this pay period"
    Private Const mstr_ANOMALY_NOT_PAID_FOR_PREVIOUS_PERIOD As String = "Employee has not been paid for previous period"
    Private Const mstr_ANOMALY_CLOSED As String = "Employee has not been paid so can not be closed"
    Private Const mstr_ANOMALY_CLOSED_EARLIER_PERIOD As String = "Employee has not been closed for an earlier pay period"
    Private Const mstr_ANOMALY_ZERO_NET_PAY As String = "Employee has zero net pay"
    Private Const mstr_ANOMALY_NEGATIVE_NET_PAY As String = "Employee has negative net pay"
    Private Const mstr_ANOMALY_LESS_THAN_NMW As String = "Employee pay rate is less than National Minimum Wage rate."


#End Region

#Region "                      Company  Count max value"
    'Max value for Company Count
    Private mlngCompanyCount As Integer
#End Region

#Region "                              Functions Declare"

    ''' <summary>
    ''' These values follow the Win32 STARTUPINFO and ShowWindow conventions, so some names share a
    ''' value: SW_SHOWNORMAL and SW_NORMAL are both 1, and SW_SHOWDEFAULT and SW_MAX are both 10.
    ''' </summary>
    Public Const STARTF_USESHOWWINDOW As Short = 1
    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_NORMAL As Short = 1
    Public Const SW_SHOWMINIMIZED As Short = 2
    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Const SW_MAXIMIZE As Short = 3
    Public Const SW_SHOWNOACTIVATE As Short = 4
    Public Const SW_SHOW As Short = 5
    Public Const SW_MINIMIZE As Short = 6
    Public Const SW_SHOWMINNOACTIVE As Short = 7
    Public Const SW_SHOWNA As Short = 8
    Public Const SW_RESTORE As Short = 9
    Public Const SW_SHOWDEFAULT As Short = 10
    Public Const SW_MAX As Short = 10
    ''' <summary>
    ''' 32 is hexadecimal 20, the Win32 normal process priority flag.
    ''' </summary>
    Public Const NORMAL_PRIORITY_CLASS As Integer = 32
    ''' <summary>
    ''' As a Short, -1 widens to an Integer with all bits set, the same bit pattern as the Win32
    ''' unsigned 0xFFFFFFFF wait-forever value.
    ''' </summary>
    Public Const INFINITE As Short = -1

#End Region

End Module
