' Keeps clsBatchNumber objects in a Visual Basic Collection. Add creates a blank one and stores
' it, with or without a key, and Item fetches an object by key or by position. Count and Remove
' act on the collection directly, and Clear empties it. The collection exists from construction
' until finalization, when it is cleared and set to Nothing.
Imports System.Runtime.InteropServices

<ProgId("clsBatchNumbers_NET.clsBatchNumbers")> _
Public Class clsBatchNumbers
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBatchNumbers"
	
	'## MEMBER VARIABLES
	Private mcolBatchNumber As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBatchNumber
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBatchNumber
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsBatchNumber As clsBatchNumber
		
		'create a new object
		lclsBatchNumber = New clsBatchNumber
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolBatchNumber.Add(lclsBatchNumber)
		Else
			mcolBatchNumber.Add(lclsBatchNumber, vstrKey)
		End If
		
		'return the object
		Add = lclsBatchNumber
		lclsBatchNumber = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & "." & mstr_PROCEDURE_NAME
			End If
			.Raise(.Number, .Source, .Description)
		End With
		Add = Nothing
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBatchNumber
		Get
			Item = mcolBatchNumber(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolBatchNumber.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolBatchNumber.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		' Counts down from Count to 1: with three entries it removes 3, then 2, then 1, so no
		' removal shifts a position still to be visited. On an empty collection the loop does not
		' run.
		For lintCounter = mcolBatchNumber.Count To 1 Step -1
			mcolBatchNumber.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolBatchNumber = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolBatchNumber = Nothing
	End Sub
	
	''' <summary>
	''' Runs on the garbage collector's finalizer thread, at a time the caller does not control,
	''' rather than when the last reference goes away.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
