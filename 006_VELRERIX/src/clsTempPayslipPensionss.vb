Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

''' <summary>
''' This is a typed wrapper over a 1-based VB Collection of clsTempPayslipPensions, and it exists
''' from construction, so Count starts at 0.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipPensionss")> _
Public Class clsTempPayslipPensionss
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipPensionss"
	
	
	'local variable(s) to hold property value(s)
	'hold the collection of objects.
	Private mcolTempPayslipPensions As Collection
	
	''' <summary>
	''' This exposes the inner Collection directly. Non-clsTempPayslipPensions items added through
	''' it make Item fail when it converts them.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempPayslipPensions
		End Get
	End Property
	
	
	
	<MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipPensions
		
		On Error GoTo Err_Add
		
		'create a new object
		Dim objNewMember As clsTempPayslipPensions
		objNewMember = New clsTempPayslipPensions
		
		'set the properties passed into the method
		If Len(vstrKey) = 0 Then
			mcolTempPayslipPensions.Add(objNewMember)
		Else
			mcolTempPayslipPensions.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Err_Add: 
		With Err
			' Only an error from outside this assembly gets its source renamed, and its number and
			' description are kept.
			If .Source <> My.Application.Info.AssemblyName Then .Source = "clsTempPayslipPensionss.Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Strings are keys and numbers are 1-based indexes. Both raise an error when nothing matches.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipPensions
		Get
			'used when referencing an element in the collection
			'vvntIndexOrKey contains either the Index or Key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
			Item = mcolTempPayslipPensions.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print x.Count
			Count = mcolTempPayslipPensions.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vvntIndexOrKey contains either the Index or Key, which is why
		'it is declared as a Variant
		'Syntax: x.Remove(xyz)
		
		
		mcolTempPayslipPensions.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		'Loop from the last item in the collection down to the
		'first and remove it from the collection.
		For lngCounter = Me.Count To 1 Step -1
			mcolTempPayslipPensions.Remove(lngCounter)
		Next lngCounter
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolTempPayslipPensions = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		Call Me.Clear()
		
		'destroys collection when this class is terminated
		mcolTempPayslipPensions = Nothing
	End Sub
	
End Class
