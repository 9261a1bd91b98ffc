' Holds one temporary holiday-maintenance row: a key, the employee number and name, and four
' whole-number figures for previous entitlement, holiday taken, holiday carried forward and
' adjusted entitlement. Each figure is stored as set. The class never computes the adjusted
' entitlement or the carried-forward figure from the others, so callers must keep the four values
' consistent.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempHolMaint")> Public Class clsTempHolMaint

    Private Const mstr_MODULE_NAME As String = "clsTempHolMaint"

    ''' <summary>
    ''' Integer, despite the lng prefix; values above 2,147,483,647 overflow.
    ''' </summary>
    Private mlngPKTempHolMaint As Integer
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    ''' <summary>
    ''' The figures are Integers, so with Option Strict Off a fractional value is rounded to even on
    ''' assignment: 2.5 days becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private mlngPreviousEntitlement As Integer
    Private mlngHolidayTaken As Integer
    Private mlngHolidayCF As Integer
    ''' <summary>
    ''' Nothing stops this from differing from PreviousEntitlement minus HolidayTaken plus
    ''' HolidayCF; it holds whatever was last assigned.
    ''' </summary>
    Private mlngAdjustedEntitlement As Integer

    Public Property PKTempHolMaint() As Integer
        Get
            PKTempHolMaint = mlngPKTempHolMaint
        End Get
        Set(ByVal Value As Integer)
            mlngPKTempHolMaint = Value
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
    Public Property PreviousEntitlement() As Integer
        Get
            PreviousEntitlement = mlngPreviousEntitlement
        End Get
        Set(ByVal Value As Integer)
            mlngPreviousEntitlement = Value
        End Set
    End Property
    Public Property HolidayTaken() As Integer
        Get
            HolidayTaken = mlngHolidayTaken
        End Get
        Set(ByVal Value As Integer)
            mlngHolidayTaken = Value
        End Set
    End Property
    Public Property HolidayCF() As Integer
        Get
            HolidayCF = mlngHolidayCF
        End Get
        Set(ByVal Value As Integer)
            mlngHolidayCF = Value
        End Set
    End Property
    Public Property AdjustedEntitlement() As Integer
        Get
            AdjustedEntitlement = mlngAdjustedEntitlement
        End Get
        Set(ByVal Value As Integer)
            mlngAdjustedEntitlement = Value
        End Set
    End Property
End Class
