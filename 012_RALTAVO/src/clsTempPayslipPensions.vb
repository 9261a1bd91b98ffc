' Holds pension figures for a temporary payslip and groups them in a collection.
' clsTempPayslipPensions stores three fund slots, each a name with MPEE and MPER amounts, plus key
' fields and a PensionCalculationOperation value, and it does no calculation with them.
' clsTempPayslipPensionss wraps a 1-based Visual Basic Collection that its constructor creates.
' Add returns a new, empty, already-stored holder for the caller to fill, and Item, Count, Remove
' and Clear act on that Collection.
Imports System.Runtime.InteropServices
Imports TALMEVIK1617DAEOY

''' <summary>
''' A new instance holds 0 in every number and Nothing in every fund name. An untouched slot
''' therefore reads the same as one explicitly set to zero with no name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipPensions")> Public Class clsTempPayslipPensions
	Const mstr_MODULE_NAME As String = "clsTempPayslipPensions"
	
	Private mlngPKTempPayslipPensions As Long
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' There are three fixed fund slots. MPEE and MPER are stored side by side, and this class
	''' derives neither one from the other.
	''' </summary>
	Private mstrPensionFundName1 As String
	Private mdblMPEE1 As Double
	Private mdblMPER1 As Double
	Private mstrPensionFundName2 As String
	Private mdblMPEE2 As Double
	Private mdblMPER2 As Double
	Private mstrPensionFundName3 As String
	Private mdblMPEE3 As Double
	Private mdblMPER3 As Double
	''' <summary>
	''' This is stored as a plain Long, and this class attaches no meaning or range to it.
	''' </summary>
	Private mlngPensionCalculationOperation As Long

    ''' <summary>
    ''' Every property below copies its value to or from its field unchanged, with no validation.
    ''' </summary>
    Public Property PKTempPayslipPensions() As Long
        Get
            PKTempPayslipPensions = mlngPKTempPayslipPensions
        End Get
        Set(ByVal Value As Long)
            mlngPKTempPayslipPensions = Value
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

    Public Property PensionFundName1() As String
        Get
            PensionFundName1 = mstrPensionFundName1
        End Get
        Set(ByVal Value As String)
            mstrPensionFundName1 = Value
        End Set
    End Property

    Public Property MPEE1() As Double
        Get
            MPEE1 = mdblMPEE1
        End Get
        Set(ByVal Value As Double)
            mdblMPEE1 = Value
        End Set
    End Property

    Public Property MPER1() As Double
        Get
            MPER1 = mdblMPER1
        End Get
        Set(ByVal Value As Double)
            mdblMPER1 = Value
        End Set
    End Property

    Public Property PensionFundName2() As String
        Get
            PensionFundName2 = mstrPensionFundName2
        End Get
        Set(ByVal Value As String)
            mstrPensionFundName2 = Value
        End Set
    End Property

    Public Property MPEE2() As Double
        Get
            MPEE2 = mdblMPEE2
        End Get
        Set(ByVal Value As Double)
            mdblMPEE2 = Value
        End Set
    End Property

    Public Property MPER2() As Double
        Get
            MPER2 = mdblMPER2
        End Get
        Set(ByVal Value As Double)
            mdblMPER2 = Value
        End Set
    End Property

    Public Property PensionFundName3() As String
        Get
            PensionFundName3 = mstrPensionFundName3
        End Get
        Set(ByVal Value As String)
            mstrPensionFundName3 = Value
        End Set
    End Property

    Public Property MPEE3() As Double
        Get
            MPEE3 = mdblMPEE3
        End Get
        Set(ByVal Value As Double)
            mdblMPEE3 = Value
        End Set
    End Property

    Public Property MPER3() As Double
        Get
            MPER3 = mdblMPER3
        End Get
        Set(ByVal Value As Double)
            mdblMPER3 = Value
        End Set
    End Property

    Public Property PensionCalculationOperation() As Long
        Get
            PensionCalculationOperation = mlngPensionCalculationOperation
        End Get
        Set(ByVal Value As Long)
            mlngPensionCalculationOperation = Value
        End Set
    End Property
End Class

''' <summary>
''' This is the collection wrapper for pension holders, read by 1-based position or by key.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipPensionss")> Public Class clsTempPayslipPensionss
	
	Const mstr_MODULE_NAME As String = "clsTempPayslipPensionss"
	
	Private mcolTempPayslipPensions As Collection
	
    ''' <summary>
    ''' This exposes the internal Collection itself rather than a copy, so objects added through it
    ''' bypass Add.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempPayslipPensions
        End Get
    End Property

    ''' <summary>
    ''' The member is stored unkeyed when the key is empty. A repeated key, compared without regard
    ''' to case, raises an error that LocalErr passes on; if the source named this assembly, it is
    ''' narrowed to this method first.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipPensions
        'Purpose : Add a predefinded object to the collection

        On Error GoTo LocalErr
        Dim objNewMember As clsTempPayslipPensions

        objNewMember = New clsTempPayslipPensions

        If Len(vstrKey) = 0 Then
            mcolTempPayslipPensions.Add(objNewMember)
        Else
            mcolTempPayslipPensions.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing
        Exit Function

LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempPayslipPensionss.Add"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' An unknown key or a position outside 1 to Count raises an error from the Collection,
    ''' uncaught here.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipPensions
        Get
            Item = mcolTempPayslipPensions.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempPayslipPensions.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'Removes an element from the collection
        mcolTempPayslipPensions.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        'Clear the collection
        Dim lngCount As Integer

        ' Removal starts from the end, so no index shifts before it is used.
        For lngCount = mcolTempPayslipPensions.Count To 1 Step -1
            mcolTempPayslipPensions.Remove(lngCount)
        Next lngCount
    End Sub

    Private Sub Class_Initialize_Renamed()
        'Create the collection
        mcolTempPayslipPensions = New Collection
    End Sub

    ''' <summary>
    ''' The Collection is created here, before any other member can use it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'Destroy the collection
        Clear()
        mcolTempPayslipPensions = Nothing
    End Sub

End Class
