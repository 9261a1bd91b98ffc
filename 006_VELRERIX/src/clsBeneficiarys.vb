' Collects clsBeneficiary records in a Visual Basic Collection created by New. Add builds and
' stores a blank record, optionally under a key, and returns it. Item, Count and Remove hand
' straight on to the collection, and Clear removes all entries. Keys are optional strings and must
' be unique within the collection.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsBeneficiarys")> _
Public Class clsBeneficiarys
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBeneficiarys"
	
	'## MEMBER VARIABLES
	Private mcolBeneficiary As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBeneficiary
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiary
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsBeneficiary As clsBeneficiary
		
		'create a new object
		lclsBeneficiary = New clsBeneficiary
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolBeneficiary.Add(lclsBeneficiary)
		Else
			' Keys are compared without regard to case, so "A1" and "a1" clash and the second Add
			' fails through ErrLabel.
			mcolBeneficiary.Add(lclsBeneficiary, vstrKey)
		End If
		
		'return the object
		Add = lclsBeneficiary
		lclsBeneficiary = Nothing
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
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBeneficiary
		Get
			Item = mcolBeneficiary(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolBeneficiary.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		' This method has no handler, so removing a missing key or a position outside 1 to Count
		' raises an error straight to the caller.
		mcolBeneficiary.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		For lintCounter = mcolBeneficiary.Count To 1 Step -1
			mcolBeneficiary.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolBeneficiary = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolBeneficiary = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
