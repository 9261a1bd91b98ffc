''' <summary>
''' Wraps a 1-based Visual Basic Collection of clsUserEmployee objects. Add creates a blank item,
''' stores it under an optional key and returns it to be filled, while Item, Count, Remove and Clear
''' act on the same collection, which the constructor creates.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserEmployees_NET.clsUserEmployees")>
Public Class clsUserEmployees
	Private Const mstr_MODULE_NAME As String = "clsUserEmployees"
	
	Private mcolUserEmployee As Collection
	''' <summary>
	''' Returns the live collection, not a copy, so edits made through it affect this wrapper.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserEmployee
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserEmployee
		On Error GoTo ErrHandler
		
		Dim objNew As clsUserEmployee
		
		
		objNew = New clsUserEmployee
		
		' Len is 0 for both Nothing and "", so either one adds the item without a key; a reused
		' key raises an error.
		If Len(vstrKey) = 0 Then
			mcolUserEmployee.Add(objNew)
		Else
			mcolUserEmployee.Add(objNew, vstrKey)
		End If
		
		Add = objNew
		objNew = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			' The source is compared with the application title, ignoring case, before the error
			' is raised again with the same number and description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsUserEmployees.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Accepts a 1-based position or a string key; a bad index or key raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserEmployee
		Get
			Item = mcolUserEmployee.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolUserEmployee.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolUserEmployee.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' Removing from Count down to 1 means no removal shifts an index still to be visited.
		For lngCounter = mcolUserEmployee.Count To 1 Step -1
			mcolUserEmployee.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolUserEmployee = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolUserEmployee = Nothing
		
	End Sub
End Class
