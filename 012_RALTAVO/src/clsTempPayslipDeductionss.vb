' Holds the deductions shown on a temporary payslip and groups them in a collection.
' clsTempPayslipDeductions stores seven numbered lines, each a description, an admin-charge flag
' and an amount, plus key fields, a remaining figure and a company margin; it has no logic of its
' own. clsTempPayslipDeductionss wraps a 1-based Visual Basic Collection that its constructor
' creates. Add returns a new empty holder that is already stored, and Item, Count, Remove and
' Clear act on that same Collection.
Imports System.Runtime.InteropServices
Imports TALMEVIK1617DAEOY

''' <summary>
''' COM clients can create this class by this ProgId. A new instance holds 0 in every number, False
''' in every flag and Nothing in every description until the caller sets them.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipDeductions")> Public Class clsTempPayslipDeductions
	Const mstr_MODULE_NAME As String = "clsTempPayslipDeductions"
	
	Private mlngPKTempPayslipDeductions As Long
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' This figure is only stored; nothing here ties it to the seven line amounts.
	''' </summary>
	Private mdblRemainingDeductions As Double
	''' <summary>
	''' There are seven fixed slots. The AdminCharge flag is kept beside each amount, but inside
	''' this class it never alters that amount or the margin.
	''' </summary>
	Private mstrDescription1 As String
	Private mblnAdminCharge1 As Boolean
	Private mdblAmount1 As Double
	Private mstrDescription2 As String
	Private mblnAdminCharge2 As Boolean
	Private mdblAmount2 As Double
	Private mstrDescription3 As String
	Private mblnAdminCharge3 As Boolean
	Private mdblAmount3 As Double
	Private mstrDescription4 As String
	Private mblnAdminCharge4 As Boolean
	Private mdblAmount4 As Double
	Private mstrDescription5 As String
	Private mblnAdminCharge5 As Boolean
	Private mdblAmount5 As Double
	Private mstrDescription6 As String
	Private mblnAdminCharge6 As Boolean
	Private mdblAmount6 As Double
	Private mstrDescription7 As String
	Private mblnAdminCharge7 As Boolean
	Private mdblAmount7 As Double
	''' <summary>
	''' This is a single figure for the whole holder, outside the numbered slots, and it is stored
	''' as given.
	''' </summary>
	Private mdblCompanyMargin As Double

    ''' <summary>
    ''' The properties below copy straight to and from their fields without checks, so negative
    ''' amounts and unset descriptions are kept as they are.
    ''' </summary>
    Public Property PKTempPayslipDeductions() As Long
        Get
            PKTempPayslipDeductions = mlngPKTempPayslipDeductions
        End Get
        Set(ByVal Value As Long)
            mlngPKTempPayslipDeductions = Value
        End Set
    End Property

    Public Property FKUser() As Long
        Get
            FKUser = mlngFKUser
        End Get
        Set(ByVal Value As Long)
            mlngFKUser = Value
        End Set
    End Property

    Public Property FKPay() As Long
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal Value As Long)
            mlngFKPay = Value
        End Set
    End Property

    Public Property PayWM() As Long
        Get
            PayWM = mlngPayWM
        End Get
        Set(ByVal Value As Long)
            mlngPayWM = Value
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property RemainingDeductions() As Double
        Get
            RemainingDeductions = mdblRemainingDeductions
        End Get
        Set(ByVal Value As Double)
            mdblRemainingDeductions = Value
        End Set
    End Property

    Public Property Description1() As String
        Get
            Description1 = mstrDescription1
        End Get
        Set(ByVal Value As String)
            mstrDescription1 = Value
        End Set
    End Property

    Public Property AdminCharge1() As Boolean
        Get
            AdminCharge1 = mblnAdminCharge1
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge1 = Value
        End Set
    End Property

    Public Property Amount1() As Double
        Get
            Amount1 = mdblAmount1
        End Get
        Set(ByVal Value As Double)
            mdblAmount1 = Value
        End Set
    End Property

    Public Property Description2() As String
        Get
            Description2 = mstrDescription2
        End Get
        Set(ByVal Value As String)
            mstrDescription2 = Value
        End Set
    End Property

    Public Property AdminCharge2() As Boolean
        Get
            AdminCharge2 = mblnAdminCharge2
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge2 = Value
        End Set
    End Property

    Public Property Amount2() As Double
        Get
            Amount2 = mdblAmount2
        End Get
        Set(ByVal Value As Double)
            mdblAmount2 = Value
        End Set
    End Property

    Public Property Description3() As String
        Get
            Description3 = mstrDescription3
        End Get
        Set(ByVal Value As String)
            mstrDescription3 = Value
        End Set
    End Property

    Public Property AdminCharge3() As Boolean
        Get
            AdminCharge3 = mblnAdminCharge3
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge3 = Value
        End Set
    End Property

    Public Property Amount3() As Double
        Get
            Amount3 = mdblAmount3
        End Get
        Set(ByVal Value As Double)
            mdblAmount3 = Value
        End Set
    End Property

    Public Property Description4() As String
        Get
            Description4 = mstrDescription4
        End Get
        Set(ByVal Value As String)
            mstrDescription4 = Value
        End Set
    End Property

    Public Property AdminCharge4() As Boolean
        Get
            AdminCharge4 = mblnAdminCharge4
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge4 = Value
        End Set
    End Property

    Public Property Amount4() As Double
        Get
            Amount4 = mdblAmount4
        End Get
        Set(ByVal Value As Double)
            mdblAmount4 = Value
        End Set
    End Property

    Public Property Description5() As String
        Get
            Description5 = mstrDescription5
        End Get
        Set(ByVal Value As String)
            mstrDescription5 = Value
        End Set
    End Property

    Public Property AdminCharge5() As Boolean
        Get
            AdminCharge5 = mblnAdminCharge5
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge5 = Value
        End Set
    End Property

    Public Property Amount5() As Double
        Get
            Amount5 = mdblAmount5
        End Get
        Set(ByVal Value As Double)
            mdblAmount5 = Value
        End Set
    End Property

    Public Property Description6() As String
        Get
            Description6 = mstrDescription6
        End Get
        Set(ByVal Value As String)
            mstrDescription6 = Value
        End Set
    End Property

    Public Property AdminCharge6() As Boolean
        Get
            AdminCharge6 = mblnAdminCharge6
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge6 = Value
        End Set
    End Property

    Public Property Amount6() As Double
        Get
            Amount6 = mdblAmount6
        End Get
        Set(ByVal Value As Double)
            mdblAmount6 = Value
        End Set
    End Property

    Public Property Description7() As String
        Get
            Description7 = mstrDescription7
        End Get
        Set(ByVal Value As String)
            mstrDescription7 = Value
        End Set
    End Property

    Public Property AdminCharge7() As Boolean
        Get
            AdminCharge7 = mblnAdminCharge7
        End Get
        Set(ByVal Value As Boolean)
            mblnAdminCharge7 = Value
        End Set
    End Property

    Public Property Amount7() As Double
        Get
            Amount7 = mdblAmount7
        End Get
        Set(ByVal Value As Double)
            mdblAmount7 = Value
        End Set
    End Property

    Public Property CompanyMargin() As Double
        Get
            CompanyMargin = mdblCompanyMargin
        End Get
        Set(ByVal Value As Double)
            mdblCompanyMargin = Value
        End Set
    End Property
End Class

''' <summary>
''' This is the collection wrapper for deduction holders. Members are created through Add and
''' fetched by 1-based position or by key.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipDeductionss")> Public Class clsTempPayslipDeductionss

    Const mstr_MODULE_NAME As String = "clsTempPayslipDeductionss"

    Private mcolTempPayslipDeductions As Collection

    ''' <summary>
    ''' This returns the live internal Collection, so changes made through it affect Item and Count
    ''' directly.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempPayslipDeductions
        End Get
    End Property

    ''' <summary>
    ''' An empty or omitted key stores the member by position only. A duplicate key, compared
    ''' without regard to case, makes the Collection raise an error, and LocalErr passes that error
    ''' on with nothing added.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipDeductions
        'Purpose : Add a predefinded object to the collection

        On Error GoTo LocalErr
        Dim objNewMember As clsTempPayslipDeductions

        objNewMember = New clsTempPayslipDeductions

        If Len(vstrKey) = 0 Then
            mcolTempPayslipDeductions.Add(objNewMember)
        Else
            mcolTempPayslipDeductions.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        ' Only the local reference is dropped; the stored instance and the return value are
        ' unaffected.
        objNewMember = Nothing
        Exit Function

LocalErr:
        With Err()
            ' A source naming this assembly is replaced with the method name before the error is
            ' raised again with the same number and description.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempPayslipDeductionss.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Positions are 1-based. An unknown key or an out-of-range position raises an error from the
    ''' Collection, and it is not caught here.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipDeductions
        Get
            Item = mcolTempPayslipDeductions.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempPayslipDeductions.Count()
        End Get
    End Property

    ''' <summary>
    ''' Removing by position moves later members down one place.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'Removes an element from the collection
        mcolTempPayslipDeductions.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        'Clear the collection
        Dim lngCount As Integer

        ' The loop counts down so each position still exists when it is removed. With two members
        ' it removes 2 and then 1, and with none it does nothing.
        For lngCount = mcolTempPayslipDeductions.Count To 1 Step -1
            mcolTempPayslipDeductions.Remove(lngCount)
        Next lngCount
    End Sub

    Private Sub Class_Initialize_Renamed()
        'Create the collection
        mcolTempPayslipDeductions = New Collection
    End Sub

    ''' <summary>
    ''' The Collection must be created first, because every other member assumes the field is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' This clears and then drops the Collection; members that use the field fail afterwards until
    ''' it is recreated.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        'Destroy the collection
        Clear()
        mcolTempPayslipDeductions = Nothing
    End Sub

End Class
