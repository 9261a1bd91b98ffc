' Holds three Integer values for one employee: a primary key, an employee key and a pay frequency
' lookup key, each read and written through a property with no checks. clsEmployeePayFrequencyBFs
' creates these objects in its Add and hands them back for the caller to fill.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsEmployeePayFrequencyBF_NET.clsEmployeePayFrequencyBF")> Public Class clsEmployeePayFrequencyBF
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyBF
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyBF Object
    '---------------------------------------------------------------------------------------
    '

    ' Error handler
    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyBF"


    ''' <summary>
    ''' Despite the mlng prefix, the fields are 32-bit Integer: values range from -2,147,483,648 to
    ''' 2,147,483,647 and start at 0.
    ''' </summary>
    Private mlngPKEmployeePayFrequencyBF As Integer
    Private mlngFKEmployee As Integer
    Private mlngFKLUPayFrequency As Integer

    Public Property PKEmployeePayFrequencyBF() As Integer
        Get
            PKEmployeePayFrequencyBF = mlngPKEmployeePayFrequencyBF
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployeePayFrequencyBF = Value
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
