' Holds the additions shown on a temporary payslip and groups them in a collection.
' clsTempPayslipAdditions is a plain value holder with fifteen numbered lines of description,
' hours, rate and amount, plus key fields, a remaining figure, expenses and a non-taxable
' addition; it does no calculation or checking of its own. clsTempPayslipAdditionss wraps a
' 1-based Visual Basic Collection. Its Add creates an empty holder, stores it with or without a
' key and returns it for the caller to fill. Item, Count, Remove and Clear all act on that same
' Collection, and the constructor must create it before any of them can work.
Imports System.Runtime.InteropServices
Imports TALMEVIK1617DAEOY

''' <summary>
''' COM clients can create this class by this ProgId. Every field starts at its type's default, 0
''' for Long and Double and Nothing for String, and nothing in the class fills them. A freshly added
''' instance therefore reads as all zero until the caller sets its properties.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipAdditions")> Public Class clsTempPayslipAdditions
	Const mstr_MODULE_NAME As String = "clsTempPayslipAdditions"
	
	''' <summary>
	''' Key fields are copied in and out unchanged, and no property checks that they match a real
	''' record.
	''' </summary>
	Private mlngPKTempPayslipAdditions As Long
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' This figure is only stored; nothing in this class compares it with the fifteen line amounts
	''' or derives it from them.
	''' </summary>
	Private mdblRemainingAdditions As Double
	''' <summary>
	''' There are fifteen fixed slots, each a description, hours, rate and amount. Amount is stored
	''' rather than computed, so setting hours to 7.5 and rate to 10 leaves Amount at 0 until the
	''' caller also sets 75. Keeping the three values consistent is up to the caller.
	''' </summary>
	Private mstrDescription1 As String
	Private mdblNoHours1 As Double
	Private mdblRate1 As Double
	Private mdblAmount1 As Double
	Private mstrDescription2 As String
	Private mdblNoHours2 As Double
	Private mdblRate2 As Double
	Private mdblAmount2 As Double
	Private mstrDescription3 As String
	Private mdblNoHours3 As Double
	Private mdblRate3 As Double
	Private mdblAmount3 As Double
	Private mstrDescription4 As String
	Private mdblNoHours4 As Double
	Private mdblRate4 As Double
	Private mdblAmount4 As Double
	Private mstrDescription5 As String
	Private mdblNoHours5 As Double
	Private mdblRate5 As Double
	Private mdblAmount5 As Double
	Private mstrDescription6 As String
	Private mdblNoHours6 As Double
	Private mdblRate6 As Double
	Private mdblAmount6 As Double
	Private mstrDescription7 As String
	Private mdblNoHours7 As Double
	Private mdblRate7 As Double
	Private mdblAmount7 As Double
	Private mstrDescription8 As String
	Private mdblNoHours8 As Double
	Private mdblRate8 As Double
	Private mdblAmount8 As Double
	Private mstrDescription9 As String
	Private mdblNoHours9 As Double
	Private mdblRate9 As Double
	Private mdblAmount9 As Double
	Private mstrDescription10 As String
	Private mdblNoHours10 As Double
	Private mdblRate10 As Double
	Private mdblAmount10 As Double
	Private mstrDescription11 As String
	Private mdblNoHours11 As Double
	Private mdblRate11 As Double
	Private mdblAmount11 As Double
	Private mstrDescription12 As String
	Private mdblNoHours12 As Double
	Private mdblRate12 As Double
	Private mdblAmount12 As Double
	Private mstrDescription13 As String
	Private mdblNoHours13 As Double
	Private mdblRate13 As Double
	Private mdblAmount13 As Double
	Private mstrDescription14 As String
	Private mdblNoHours14 As Double
	Private mdblRate14 As Double
	Private mdblAmount14 As Double
	Private mstrDescription15 As String
	Private mdblNoHours15 As Double
	Private mdblRate15 As Double
	Private mdblAmount15 As Double
	''' <summary>
	''' Expenses and the single non-taxable addition sit outside the numbered slots and are also
	''' stored without any totalling.
	''' </summary>
	Private mdblExpenses As Double
	Private mdblNonTaxableAdditions As Double
	Private mstrNonTaxableAdditionName As String

    ''' <summary>
    ''' Each property below passes straight through to its field: the getter returns it and the
    ''' setter overwrites it, with no validation or rounding. A string that was never set returns
    ''' Nothing rather than an empty string.
    ''' </summary>
    Public Property PKTempPayslipAdditions() As Long
        Get
            PKTempPayslipAdditions = mlngPKTempPayslipAdditions
        End Get
        Set(ByVal Value As Long)
            mlngPKTempPayslipAdditions = Value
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

    Public Property RemainingAdditions() As Double
        Get
            RemainingAdditions = mdblRemainingAdditions
        End Get
        Set(ByVal Value As Double)
            mdblRemainingAdditions = Value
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

    Public Property NoHours1() As Double
        Get
            NoHours1 = mdblNoHours1
        End Get
        Set(ByVal Value As Double)
            mdblNoHours1 = Value
        End Set
    End Property

    Public Property Rate1() As Double
        Get
            Rate1 = mdblRate1
        End Get
        Set(ByVal Value As Double)
            mdblRate1 = Value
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

    Public Property NoHours2() As Double
        Get
            NoHours2 = mdblNoHours2
        End Get
        Set(ByVal Value As Double)
            mdblNoHours2 = Value
        End Set
    End Property

    Public Property Rate2() As Double
        Get
            Rate2 = mdblRate2
        End Get
        Set(ByVal Value As Double)
            mdblRate2 = Value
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

    Public Property NoHours3() As Double
        Get
            NoHours3 = mdblNoHours3
        End Get
        Set(ByVal Value As Double)
            mdblNoHours3 = Value
        End Set
    End Property

    Public Property Rate3() As Double
        Get
            Rate3 = mdblRate3
        End Get
        Set(ByVal Value As Double)
            mdblRate3 = Value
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

    Public Property NoHours4() As Double
        Get
            NoHours4 = mdblNoHours4
        End Get
        Set(ByVal Value As Double)
            mdblNoHours4 = Value
        End Set
    End Property

    Public Property Rate4() As Double
        Get
            Rate4 = mdblRate4
        End Get
        Set(ByVal Value As Double)
            mdblRate4 = Value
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

    Public Property NoHours5() As Double
        Get
            NoHours5 = mdblNoHours5
        End Get
        Set(ByVal Value As Double)
            mdblNoHours5 = Value
        End Set
    End Property

    Public Property Rate5() As Double
        Get
            Rate5 = mdblRate5
        End Get
        Set(ByVal Value As Double)
            mdblRate5 = Value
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

    Public Property NoHours6() As Double
        Get
            NoHours6 = mdblNoHours6
        End Get
        Set(ByVal Value As Double)
            mdblNoHours6 = Value
        End Set
    End Property

    Public Property Rate6() As Double
        Get
            Rate6 = mdblRate6
        End Get
        Set(ByVal Value As Double)
            mdblRate6 = Value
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

    Public Property NoHours7() As Double
        Get
            NoHours7 = mdblNoHours7
        End Get
        Set(ByVal Value As Double)
            mdblNoHours7 = Value
        End Set
    End Property

    Public Property Rate7() As Double
        Get
            Rate7 = mdblRate7
        End Get
        Set(ByVal Value As Double)
            mdblRate7 = Value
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

    Public Property Description8() As String
        Get
            Description8 = mstrDescription8
        End Get
        Set(ByVal Value As String)
            mstrDescription8 = Value
        End Set
    End Property

    Public Property NoHours8() As Double
        Get
            NoHours8 = mdblNoHours8
        End Get
        Set(ByVal Value As Double)
            mdblNoHours8 = Value
        End Set
    End Property

    Public Property Rate8() As Double
        Get
            Rate8 = mdblRate8
        End Get
        Set(ByVal Value As Double)
            mdblRate8 = Value
        End Set
    End Property

    Public Property Amount8() As Double
        Get
            Amount8 = mdblAmount8
        End Get
        Set(ByVal Value As Double)
            mdblAmount8 = Value
        End Set
    End Property

    Public Property Description9() As String
        Get
            Description9 = mstrDescription9
        End Get
        Set(ByVal Value As String)
            mstrDescription9 = Value
        End Set
    End Property

    Public Property NoHours9() As Double
        Get
            NoHours9 = mdblNoHours9
        End Get
        Set(ByVal Value As Double)
            mdblNoHours9 = Value
        End Set
    End Property

    Public Property Rate9() As Double
        Get
            Rate9 = mdblRate9
        End Get
        Set(ByVal Value As Double)
            mdblRate9 = Value
        End Set
    End Property

    Public Property Amount9() As Double
        Get
            Amount9 = mdblAmount9
        End Get
        Set(ByVal Value As Double)
            mdblAmount9 = Value
        End Set
    End Property

    Public Property Description10() As String
        Get
            Description10 = mstrDescription10
        End Get
        Set(ByVal Value As String)
            mstrDescription10 = Value
        End Set
    End Property

    Public Property NoHours10() As Double
        Get
            NoHours10 = mdblNoHours10
        End Get
        Set(ByVal Value As Double)
            mdblNoHours10 = Value
        End Set
    End Property

    Public Property Rate10() As Double
        Get
            Rate10 = mdblRate10
        End Get
        Set(ByVal Value As Double)
            mdblRate10 = Value
        End Set
    End Property

    Public Property Amount10() As Double
        Get
            Amount10 = mdblAmount10
        End Get
        Set(ByVal Value As Double)
            mdblAmount10 = Value
        End Set
    End Property

    Public Property Description11() As String
        Get
            Description11 = mstrDescription11
        End Get
        Set(ByVal Value As String)
            mstrDescription11 = Value
        End Set
    End Property

    Public Property NoHours11() As Double
        Get
            NoHours11 = mdblNoHours11
        End Get
        Set(ByVal Value As Double)
            mdblNoHours11 = Value
        End Set
    End Property

    Public Property Rate11() As Double
        Get
            Rate11 = mdblRate11
        End Get
        Set(ByVal Value As Double)
            mdblRate11 = Value
        End Set
    End Property

    Public Property Amount11() As Double
        Get
            Amount11 = mdblAmount11
        End Get
        Set(ByVal Value As Double)
            mdblAmount11 = Value
        End Set
    End Property

    Public Property Description12() As String
        Get
            Description12 = mstrDescription12
        End Get
        Set(ByVal Value As String)
            mstrDescription12 = Value
        End Set
    End Property

    Public Property NoHours12() As Double
        Get
            NoHours12 = mdblNoHours12
        End Get
        Set(ByVal Value As Double)
            mdblNoHours12 = Value
        End Set
    End Property

    Public Property Rate12() As Double
        Get
            Rate12 = mdblRate12
        End Get
        Set(ByVal Value As Double)
            mdblRate12 = Value
        End Set
    End Property

    Public Property Amount12() As Double
        Get
            Amount12 = mdblAmount12
        End Get
        Set(ByVal Value As Double)
            mdblAmount12 = Value
        End Set
    End Property

    Public Property Description13() As String
        Get
            Description13 = mstrDescription13
        End Get
        Set(ByVal Value As String)
            mstrDescription13 = Value
        End Set
    End Property

    Public Property NoHours13() As Double
        Get
            NoHours13 = mdblNoHours13
        End Get
        Set(ByVal Value As Double)
            mdblNoHours13 = Value
        End Set
    End Property

    Public Property Rate13() As Double
        Get
            Rate13 = mdblRate13
        End Get
        Set(ByVal Value As Double)
            mdblRate13 = Value
        End Set
    End Property

    Public Property Amount13() As Double
        Get
            Amount13 = mdblAmount13
        End Get
        Set(ByVal Value As Double)
            mdblAmount13 = Value
        End Set
    End Property

    Public Property Description14() As String
        Get
            Description14 = mstrDescription14
        End Get
        Set(ByVal Value As String)
            mstrDescription14 = Value
        End Set
    End Property

    Public Property NoHours14() As Double
        Get
            NoHours14 = mdblNoHours14
        End Get
        Set(ByVal Value As Double)
            mdblNoHours14 = Value
        End Set
    End Property

    Public Property Rate14() As Double
        Get
            Rate14 = mdblRate14
        End Get
        Set(ByVal Value As Double)
            mdblRate14 = Value
        End Set
    End Property

    Public Property Amount14() As Double
        Get
            Amount14 = mdblAmount14
        End Get
        Set(ByVal Value As Double)
            mdblAmount14 = Value
        End Set
    End Property

    Public Property Description15() As String
        Get
            Description15 = mstrDescription15
        End Get
        Set(ByVal Value As String)
            mstrDescription15 = Value
        End Set
    End Property

    Public Property NoHours15() As Double
        Get
            NoHours15 = mdblNoHours15
        End Get
        Set(ByVal Value As Double)
            mdblNoHours15 = Value
        End Set
    End Property

    Public Property Rate15() As Double
        Get
            Rate15 = mdblRate15
        End Get
        Set(ByVal Value As Double)
            mdblRate15 = Value
        End Set
    End Property

    Public Property Amount15() As Double
        Get
            Amount15 = mdblAmount15
        End Get
        Set(ByVal Value As Double)
            mdblAmount15 = Value
        End Set
    End Property

    Public Property Expenses() As Double
        Get
            Expenses = mdblExpenses
        End Get
        Set(ByVal Value As Double)
            mdblExpenses = Value
        End Set
    End Property

    Public Property NonTaxableAdditions() As Double
        Get
            NonTaxableAdditions = mdblNonTaxableAdditions
        End Get
        Set(ByVal Value As Double)
            mdblNonTaxableAdditions = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only name attached to the non-taxable amount; unlike the numbered lines, there
    ''' is a single name and amount pair.
    ''' </summary>
    Public Property NonTaxableAdditionName() As String
        Get
            NonTaxableAdditionName = mstrNonTaxableAdditionName
        End Get
        Set(ByVal Value As String)
            mstrNonTaxableAdditionName = Value
        End Set
    End Property
End Class

''' <summary>
''' This is the keyed list of addition holders for COM clients. Add returns a new, empty instance
''' that is already in the list.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipAdditionss")> Public Class clsTempPayslipAdditionss
	
	Const mstr_MODULE_NAME As String = "clsTempPayslipAdditionss"
	
	''' <summary>
	''' The constructor creates this Collection, and Item, Count, Remove, Clear and Add all read and
	''' change this one object.
	''' </summary>
	Private mcolTempPayslipAdditions As Collection
	
    ''' <summary>
    ''' This returns the internal Collection itself, not a copy. Anything added or removed through
    ''' it shows up in Item and Count at once, and objects stored this way bypass Add.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolTempPayslipAdditions
        End Get
    End Property
	
    ''' <summary>
    ''' An empty or omitted key stores the member by position only, while a non-empty key also lets
    ''' Item and Remove find it by that key. Collection keys must be unique, so reusing one makes
    ''' the Collection raise an error before anything is stored; that error goes to LocalErr and is
    ''' raised again to the caller.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipAdditions
        'Purpose : Add a predefinded object to the collection

        On Error GoTo LocalErr
        Dim objNewMember As clsTempPayslipAdditions

        ' Each call builds a new instance, so two calls never share one holder.
        objNewMember = New clsTempPayslipAdditions

        ' Len of an empty string is 0, so an omitted argument and an explicit empty key both take
        ' the unkeyed branch.
        If Len(vstrKey) = 0 Then
            mcolTempPayslipAdditions.Add(objNewMember)
        Else
            ' Key lookups in a Visual Basic Collection ignore case, so keys that differ only in
            ' case count as duplicates.
            mcolTempPayslipAdditions.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        ' This clears only the local variable. The Collection and the function's return value
        ' still hold the same instance, so the caller gets the stored object.
        objNewMember = Nothing
        Exit Function
		
' Any failure above jumps here, most likely a duplicate key.
LocalErr: 
		With Err()
			' When the error names this assembly as its source, the source is narrowed to this
			' method so the caller can tell where it arose. Sources from other components are left
			' as they are.
			If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsTempPayslipAdditionss.Add"
            End If
            ' The error is raised again with its original number and description, so the caller
            ' sees the same error with at most a rewritten source.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' As the default property, this lets callers write obj(2) or obj("key"). A number is a 1-based
    ''' position and a string is a key. An index outside 1 to Count, or an unknown key, makes the
    ''' Collection raise an error that is not caught here. The stored Object is converted to the
    ''' holder type on the way out.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipAdditions
        Get
            Item = mcolTempPayslipAdditions.Item(vvntIndexOrKey)
        End Get
    End Property

    ''' <summary>
    ''' This reads the live Collection's count, so it changes with every Add, Remove or change made
    ''' through CollectionObj.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolTempPayslipAdditions.Count()
        End Get
    End Property

    ''' <summary>
    ''' This takes a position or a key, like Item. Removing by position moves every later member
    ''' down by one, so positions the caller saved earlier go stale.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'Removes an element from the collection
        mcolTempPayslipAdditions.Remove(vvntIndexOrKey)

    End Sub

    ''' <summary>
    ''' The loop works from the last position down to 1; with three members it removes 3, then 2,
    ''' then 1, and each index still exists when used. Counting upward would fail: after removing 1,
    ''' the old 2 becomes 1, and index 3 would end up past the end. An empty collection makes the
    ''' loop run zero times.
    ''' </summary>
    Public Sub Clear()
        'Clear the collection
        Dim lngCount As Integer

        For lngCount = mcolTempPayslipAdditions.Count To 1 Step -1
            mcolTempPayslipAdditions.Remove(lngCount)
        Next lngCount
    End Sub

    ''' <summary>
    ''' Collection setup is kept in one place, and the constructor calls it so the field is set
    ''' before any other member can run.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        'Create the collection
        mcolTempPayslipAdditions = New Collection
    End Sub
	
    ''' <summary>
    ''' Without this call the field would stay Nothing, and the first Add, Item or Count would fail
    ''' on a null reference.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' This empties the collection through Clear and then drops the reference. After it runs, every
    ''' member that uses the field fails until a new Collection is assigned.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        'Destroy the collection
        Clear()
        mcolTempPayslipAdditions = Nothing

    End Sub
	
End Class
