' Keeps clsAutoEnrolHistory records in a Visual Basic Collection. Add creates an empty record,
' stores it with or without a string key and returns it for the caller to fill. Item and Count
' read from the collection, and Remove and Clear take records out of it. The constructor creates
' the collection and the finalizer empties and drops it, so the collection exists from New until
' finalization. Positions follow Collection rules and start at 1.
Imports System.Runtime.InteropServices
Imports NORSAVELDA

<ProgId("clsTempHolMaint_NET.clsAutoEnrolHistorys")> _
Public Class clsAutoEnrolHistorys
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAutoEnrolHistorys"
	
	'## MEMBER VARIABLES
	Private mcolAutoEnrolHistory As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAutoEnrolHistory
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAutoEnrolHistory
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsAutoEnrolHistory As clsAutoEnrolHistory
		
		'create a new object
		lclsAutoEnrolHistory = New clsAutoEnrolHistory
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolAutoEnrolHistory.Add(lclsAutoEnrolHistory)
		Else
			' If the key is already present, Collection.Add raises an error and control jumps to
			' ErrLabel, which raises it again to the caller, so the new record is not stored.
			mcolAutoEnrolHistory.Add(lclsAutoEnrolHistory, vstrKey)
		End If
		
		'return the object
		Add = lclsAutoEnrolHistory
		lclsAutoEnrolHistory = Nothing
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
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAutoEnrolHistory
		Get
			Item = mcolAutoEnrolHistory(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolAutoEnrolHistory.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolAutoEnrolHistory.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		For lintCounter = mcolAutoEnrolHistory.Count To 1 Step -1
			mcolAutoEnrolHistory.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolAutoEnrolHistory = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolAutoEnrolHistory = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
