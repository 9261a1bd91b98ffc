' Keeps clsSubmission records in a VB Collection: Add creates each record, stores it with or
' without a key and returns it, and Item, Remove, Count and Clear all work on that same
' collection.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsSubmissions_NET.clsSubmissions")> Public Class clsSubmissions
	Private Const mstr_MODULE_NAME As String = "clsSubmissions"
	Private mcolSubmission As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSubmission
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSubmission
		
		On Error GoTo ErrHandler
		
		Dim lobjSubmission As clsSubmission
		
		lobjSubmission = New clsSubmission
		
		If Len(vstrKey) = 0 Then
			mcolSubmission.Add(lobjSubmission)
		Else 
			mcolSubmission.Add(lobjSubmission, vstrKey)
		End If
		
		Add = lobjSubmission
		lobjSubmission = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsSubmissions.Add"
			.Raise(.Number)
		End With
		
	End Function
	
	''' <summary>
	''' A String argument is looked up as a key and a number as a 1-based position, so "1" finds the
	''' key "1" rather than the first item; an unknown key or position raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSubmission
		Get
			Item = mcolSubmission.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolSubmission.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolSubmission.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intCount As Integer
		Dim intLoop As Integer
		
		intCount = mcolSubmission.Count
		For intLoop = intCount To 1 Step - 1
			mcolSubmission.Remove(intLoop)
		Next intLoop
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolSubmission = New Collection
	End Sub
	
	''' <summary>
	''' Creating the collection here is what lets every other member run; without it each one would
	''' fail on a Nothing reference.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolSubmission = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
