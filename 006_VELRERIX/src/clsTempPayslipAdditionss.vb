Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

''' <summary>
''' This is a typed wrapper over a 1-based VB Collection of clsTempPayslipAdditions. The collection
''' is made in the constructor, so Count on a new instance is 0, not an error.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsTempPayslipAdditionss")> _
Public Class clsTempPayslipAdditionss
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipAdditionss"
	
	
	'local variable(s) to hold property value(s)
	'hold the collection of objects.
	Private mcolTempPayslipAdditions As Collection
	
	''' <summary>
	''' This hands out the inner Collection itself, so changes made through it show up in Item and
	''' Count. Anything added there must be a clsTempPayslipAdditions, or Item fails when converting
	''' it.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempPayslipAdditions
		End Get
	End Property
	
	
	
	<MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> Public Function Add(Optional ByVal vstrKey As String = "") As clsTempPayslipAdditions
		
		On Error GoTo Err_Add
		
		'create a new object
		Dim objNewMember As clsTempPayslipAdditions
		objNewMember = New clsTempPayslipAdditions
		
		'set the properties passed into the method
		If Len(vstrKey) = 0 Then
			mcolTempPayslipAdditions.Add(objNewMember)
		Else
			mcolTempPayslipAdditions.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
Err_Add: 
		With Err
			' An error from outside this assembly takes this method's name as its source. Number
			' and description are passed on unchanged.
			If .Source <> My.Application.Info.AssemblyName Then .Source = "clsTempPayslipAdditionss.Add"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' A String argument is looked up as a key, ignoring case, and a number as a 1-based index. A
	''' missing key or an out-of-range index raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempPayslipAdditions
		Get
			'used when referencing an element in the collection
			'vvntIndexOrKey contains either the Index or Key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
			Item = mcolTempPayslipAdditions.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			'used when retrieving the number of elements in the
			'collection. Syntax: Debug.Print x.Count
			Count = mcolTempPayslipAdditions.Count
		End Get
	End Property
	
	
	''' <summary>
	''' Unlike Add, errors raised here reach the caller with their source unchanged.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'used when removing an element from the collection
		'vvntIndexOrKey contains either the Index or Key, which is why
		'it is declared as a Variant
		'Syntax: x.Remove(xyz)
		
		
		mcolTempPayslipAdditions.Remove(vvntIndexOrKey)
	End Sub
	
	
	Public Sub Clear()
		
		Dim lngCounter As Integer
		
		'Loop from the last item in the collection down to the
		'first and remove it from the collection.
		For lngCounter = Me.Count To 1 Step -1
			mcolTempPayslipAdditions.Remove(lngCounter)
		Next lngCounter
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolTempPayslipAdditions = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		Call Me.Clear()
		
		'destroys collection when this class is terminated
		mcolTempPayslipAdditions = Nothing
	End Sub
	
End Class
