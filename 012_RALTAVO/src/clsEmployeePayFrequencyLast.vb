' Holds a primary key, an employee key and a pay frequency lookup key as Integer properties that
' store and return their fields with no validation. clsEmployeePayFrequencyLasts creates these in
' Add and exposes them by index or key through Item.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsEmployeePayFrequencyLast_NET.clsEmployeePayFrequencyLast")> Public Class clsEmployeePayFrequencyLast
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyLast
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyLast Object
    '---------------------------------------------------------------------------------------
    '

    ' Error handler
    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyLast"


    ''' <summary>
    ''' These are 32-bit Integer fields whatever the mlng prefix implies, and each stays at 0 until
    ''' its setter runs; nothing prevents FKEmployee from repeating across objects.
    ''' </summary>
    Private mlngPKEmployeePayFrequencyLast As Integer
    Private mlngFKEmployee As Integer
    Private mlngFKLUPayFrequency As Integer


    Public Property PKEmployeePayFrequencyLast() As Integer
        Get
            PKEmployeePayFrequencyLast = mlngPKEmployeePayFrequencyLast
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployeePayFrequencyLast = Value
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property FKLUPayFrequency() As Integer
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal Value As Integer)
            mlngFKLUPayFrequency = Value
        End Set
    End Property
End Class
