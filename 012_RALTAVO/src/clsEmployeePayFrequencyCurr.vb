' Stores the same three Integer values as clsEmployeePayFrequencyBF under a different primary key
' name, with each property copying its field in and out unchanged. clsEmployeePayFrequencyCurrs
' builds these objects in Add, optionally under a string key, and the caller fills them.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsEmployeePayFrequencyCurr_NET.clsEmployeePayFrequencyCurr")> Public Class clsEmployeePayFrequencyCurr
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeePayFrequencyCurr
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeePayFrequencyCurr Object
    '---------------------------------------------------------------------------------------
    '

    ' Error handler
    Private Const mstr_MODULE_NAME As String = "clsEmployeePayFrequencyCurr"


    ''' <summary>
    ''' Fields are Integer despite the mlng prefix, so a Long key from clsEmployeeBFNI above
    ''' 2,147,483,647 overflows when assigned; a new object reports 0 for all three.
    ''' </summary>
    Private mlngPKEmployeePayFrequencyCurr As Integer
    Private mlngFKEmployee As Integer
    Private mlngFKLUPayFrequency As Integer


    Public Property PKEmployeePayFrequencyCurr() As Integer
        Get
            PKEmployeePayFrequencyCurr = mlngPKEmployeePayFrequencyCurr
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployeePayFrequencyCurr = Value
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
