' Keeps clsErrorLog entries in a Microsoft.VisualBasic.Collection for callers to build and read.
' Add creates each entry, stores it with an optional string key and returns it. Item, Count,
' Remove and Clear use the same collection, which is created in New.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsErrorLogs_NET.clsErrorLogs")> Public Class clsErrorLogs
	
	Private Const mstr_MODULE_NAME As String = "clsErrorLogs"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolErrorLog As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolErrorLog
    End Get
End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsErrorLog
		
		On Error GoTo Add_Err
		
		Dim lobjErrorLog As clsErrorLog
		lobjErrorLog = New clsErrorLog
		
		If Len(vstrKey) = 0 Then
			mcolErrorLog.Add(lobjErrorLog)
		Else
			mcolErrorLog.Add(lobjErrorLog, vstrKey)
		End If
		
		'return the object created
		Add = lobjErrorLog
		lobjErrorLog = Nothing
		Exit Function
		
Add_Err: 
		With Err
			' Unlike the sibling collection classes, Source is compared with the application Title
			' rather than the assembly name, and both sides are upper-cased, so "abc" and "ABC"
			' match. On a match, Source becomes clsErrorLogs.Add before the error is raised again.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsErrorLog
		Get
			Item = mcolErrorLog.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolErrorLog.Count()
		End Get
	End Property
	
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolErrorLog.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		' Removing by index from Count down to 1 keeps each index valid as the collection shrinks.
		For lngCount = mcolErrorLog.Count To 1 Step -1
			mcolErrorLog.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolErrorLog = New Collection
		
	End Sub
	
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolErrorLog = Nothing
		
	End Sub
End Class
