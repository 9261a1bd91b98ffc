' Holds one employee row: a key, the employee number and name, and the whole-number values
' PreviousEntitlement, HolidayTaken, HolidayCF and AdjustedEntitlement. Each property reads or
' writes its own private field with no validation. The constructor leaves the numbers at 0 and the
' strings at Nothing.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempHolMaint")> _
Public Class clsTempHolMaint

    Private Const mstr_MODULE_NAME As String = "clsTempHolMaint"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mlngPKTempHolMaint As Integer
    Private mstrEmployeeNumber As String
    Private mstrEmployeeName As String
    ''' <summary>
    ''' The four holiday figures are 32-bit Integers, so they hold whole numbers only and no
    ''' fractional part is kept.
    ''' </summary>
    Private mlngPreviousEntitlement As Integer
    Private mlngHolidayTaken As Integer
    Private mlngHolidayCF As Integer
    ''' <summary>
    ''' AdjustedEntitlement is stored, not computed: nothing here derives it from
    ''' PreviousEntitlement, HolidayTaken or HolidayCF, so the caller has to keep them consistent.
    ''' </summary>
    Private mlngAdjustedEntitlement As Integer

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Class methods and properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Property PKTempHolMaint() As Integer
        Get
            PKTempHolMaint = mlngPKTempHolMaint
        End Get
        Set(ByVal plngPKTempHolMaint As Integer)
            ' The key is stored as given; as a 32-bit Integer, it cannot take values beyond the
            ' Int32 range.
            mlngPKTempHolMaint = plngPKTempHolMaint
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

    Public Property PreviousEntitlement() As Integer
        Get
            PreviousEntitlement = mlngPreviousEntitlement
        End Get
        Set(ByVal plngPreviousEntitlement As Integer)
            mlngPreviousEntitlement = plngPreviousEntitlement
        End Set
    End Property

    Public Property HolidayTaken() As Integer
        Get
            HolidayTaken = mlngHolidayTaken
        End Get
        Set(ByVal plngHolidayTaken As Integer)
            ' Any Integer is accepted, including negatives or a value above the entitlement; no
            ' bounds are checked.
            mlngHolidayTaken = plngHolidayTaken
        End Set
    End Property

    Public Property HolidayCF() As Integer
        Get
            HolidayCF = mlngHolidayCF
        End Get
        Set(ByVal plngHolidayCF As Integer)
            mlngHolidayCF = plngHolidayCF
        End Set
    End Property

    Public Property AdjustedEntitlement() As Integer
        Get
            AdjustedEntitlement = mlngAdjustedEntitlement
        End Get
        Set(ByVal plngAdjustedEntitlement As Integer)
            mlngAdjustedEntitlement = plngAdjustedEntitlement
        End Set
    End Property

End Class
