' Keeps clsFBIRegistration objects in a Microsoft.VisualBasic.Collection, optionally keyed by
' string. Add creates, stores and returns each record, and Item finds one by 1-based position or
' by key. Count, Remove and Clear work on the same collection, which New creates before any of
' them can run.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsFBIRegistrations_NET.clsFBIRegistrations")> Public Class clsFBIRegistrations
	
	Private Const mstr_MODULE_NAME As String = "clsFBIRegistrations"
	
	'local collection variable _
	'To hold the instantiated objects that are added to this class
	Private mcolFBIRegistration As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
    Get
        CollectionObj = mcolFBIRegistration
    End Get
End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsFBIRegistration
		
		On Error GoTo Add_Err
		
		Dim lobjFBIRegistration As clsFBIRegistration
		lobjFBIRegistration = New clsFBIRegistration
		
		' Len returns 0 for both "" and Nothing, so either stores the record with no key; it can
		' then be found only by position, not by key.
		If Len(vstrKey) = 0 Then
			mcolFBIRegistration.Add(lobjFBIRegistration)
		Else
			mcolFBIRegistration.Add(lobjFBIRegistration, vstrKey)
		End If
		
		'return the object created
		Add = lobjFBIRegistration
		lobjFBIRegistration = Nothing
		Exit Function
		
Add_Err: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsFBIRegistration
		Get
			' A String argument is always treated as a key, so "1" looks up a key named 1 rather
			' than the first item; an Integer is taken as a position.
			Item = mcolFBIRegistration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolFBIRegistration.Count()
		End Get
	End Property
	
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolFBIRegistration.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Sub Clear()
		Dim lngCount As Integer
		
		For lngCount = mcolFBIRegistration.Count To 1 Step -1
			mcolFBIRegistration.Remove(lngCount)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolFBIRegistration = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolFBIRegistration = Nothing
		
	End Sub
End Class
