Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

''' <summary>
''' This is a typed wrapper over a 1-based VB Collection of clsTempPayslipDeductions. It is created
''' in the constructor, so a new instance reports Count 0.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipDeductionss")> _
Public Class clsTempPayslipDeductionss
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipDeductionss"
	
	
	'local variable(s) to hold property value(s)
	'hold the collection of objects.
	Private mcolTempPayslipDeductions As Collection
	
	''' <summary>
	''' This returns the live inner Collection, not a copy. Items added through it must be
	''' clsTempPayslipDeductions, or Item fails when converting them.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempPayslipDeductions
		End Get
	End Property
	
	
	
	<MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipDeductions
		
		On Error GoTo Err_Add
		
		'create a new object
		Dim objNewMember As clsTempPayslipDeductions
		objNewMember = New clsTempPayslipDeductions
		
		'set the properties passed into the method
		If Len(vstrKey) = 0 Then
			mcolTempPayslipDeductions.Add(objNewMember)
		Else
			mcolTempPayslipDeductions.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Err_Add: 
		With Err
			' A source other than this assembly is replaced with this method's name before the
			' error is raised again.
			If .Source <> My.Application.Info.AssemblyName Then .Source = "clsTempPayslipDeductionss.Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' A String argument is treated as a key and a number as a 1-based index. An unknown key or an
	''' index outside 1 to Count raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipDeductions
		Get
			'used when referencing an element in the collection
			'vvntIndexOrKey contains either the Index or Key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
			Item = mcolTempPayslipDeductions.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print x.Count
			Count = mcolTempPayslipDeductions.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vvntIndexOrKey contains either the Index or Key, which is why
		'it is declared as a Variant
		'Syntax: x.Remove(xyz)
		
		
		mcolTempPayslipDeductions.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		'Loop from the last item in the collection down to the
		'first and remove it from the collection.
		For lngCounter = Me.Count To 1 Step -1
			mcolTempPayslipDeductions.Remove(lngCounter)
		Next lngCounter
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolTempPayslipDeductions = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		Call Me.Clear()
		
		'destroys collection when this class is terminated
		mcolTempPayslipDeductions = Nothing
	End Sub
	
End Class
