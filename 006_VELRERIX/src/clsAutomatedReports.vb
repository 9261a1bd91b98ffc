' Manages a set of clsAutomatedReport records inside a Visual Basic Collection that the
' constructor creates. Add makes and stores a blank record and returns it. Item looks a record up
' by key or by 1-based position, Count reports how many there are, and Remove and Clear delete
' them. CollectionObj exposes the collection itself.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsAutomatedReports")> _
Public Class clsAutomatedReports
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAutomatedReports"
	
	'## MEMBER VARIABLES
	Private mcolAutomatedReport As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the live collection, not a copy, so objects added or removed through it
			' bypass Add but still show up in Count and Item.
			CollectionObj = mcolAutomatedReport
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAutomatedReport
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsAutomatedReport As clsAutomatedReport
		
		'create a new object
		lclsAutomatedReport = New clsAutomatedReport
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolAutomatedReport.Add(lclsAutomatedReport)
		Else
			mcolAutomatedReport.Add(lclsAutomatedReport, vstrKey)
		End If
		
		'return the object
		Add = lclsAutomatedReport
		lclsAutomatedReport = Nothing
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
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAutomatedReport
		Get
			' Collection returns Object, so if something other than a clsAutomatedReport was put
			' in through CollectionObj, converting it to this return type raises an invalid cast
			' error.
			Item = mcolAutomatedReport(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolAutomatedReport.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolAutomatedReport.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		For lintCounter = mcolAutomatedReport.Count To 1 Step -1
			mcolAutomatedReport.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolAutomatedReport = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolAutomatedReport = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
