' Keeps clsAverageWeeklyEarnings records in a Visual Basic Collection built when the object is
' constructed. Add is the only member here that creates records: it stores a new blank one, under
' a key if one is given, and returns it so the caller can set its values. The other members read,
' count or remove entries.
Imports System.Runtime.InteropServices
Imports NORSAVELDA

<ProgId("clsTempHolMaint_NET.clsAverageWeeklyEarningss")> _
Public Class clsAverageWeeklyEarningss
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAverageWeeklyEarningss"
	
	'## MEMBER VARIABLES
	Private mcolAverageWeeklyEarnings As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAverageWeeklyEarnings
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAverageWeeklyEarnings
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsAverageWeeklyEarnings As clsAverageWeeklyEarnings
		
		'create a new object
		lclsAverageWeeklyEarnings = New clsAverageWeeklyEarnings
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolAverageWeeklyEarnings.Add(lclsAverageWeeklyEarnings)
		Else
			mcolAverageWeeklyEarnings.Add(lclsAverageWeeklyEarnings, vstrKey)
		End If
		
		'return the object
		Add = lclsAverageWeeklyEarnings
		lclsAverageWeeklyEarnings = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			' Only an error whose Source equals this assembly's name is relabelled as
			' clsAverageWeeklyEarningss.Add. Errors that report any other source keep it when they
			' are raised again.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & "." & mstr_PROCEDURE_NAME
			End If
			.Raise(.Number, .Source, .Description)
		End With
		Add = Nothing
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAverageWeeklyEarnings
		Get
			' A String argument is looked up as a key and a number as a 1-based position. A
			' missing key, or a position outside 1 to Count, raises an error.
			Item = mcolAverageWeeklyEarnings(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolAverageWeeklyEarnings.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolAverageWeeklyEarnings.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		For lintCounter = mcolAverageWeeklyEarnings.Count To 1 Step -1
			mcolAverageWeeklyEarnings.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolAverageWeeklyEarnings = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolAverageWeeklyEarnings = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
