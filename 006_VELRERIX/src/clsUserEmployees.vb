' Keeps an ordered, optionally keyed list of clsUserEmployee objects in a
' Microsoft.VisualBasic.Collection created by the constructor. Add makes each object, stores it
' and returns the stored reference, so later property changes are also seen through Item.
Imports System.Runtime.InteropServices

<ProgId("clsUserEmployees_NET.clsUserEmployees")> _
Public Class clsUserEmployees
	
	Private mcolUserEmployee As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsUserEmployees"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserEmployee
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserEmployee
		
		On Error GoTo Add_ERR
		
		Dim lobjUserEmployee As clsUserEmployee
		lobjUserEmployee = New clsUserEmployee
		' Without a key, the item can be found only by its position, which shifts down by one for
		' every earlier item removed.
		If Len(vstrKey) = 0 Then
			mcolUserEmployee.Add(lobjUserEmployee)
		Else 
			mcolUserEmployee.Add(lobjUserEmployee, vstrKey)
		End If
		Add = lobjUserEmployee
		lobjUserEmployee = Nothing
		Exit Function
		
Add_ERR: 
		
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsUserEmployees.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserEmployee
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
		
		' Counting down avoids skipping items: if index 1 of 3 were removed first, the rest would
		' be renumbered, and a loop rising to 3 would then ask for a missing index.
		For lngCounter = mcolUserEmployee.Count To 1 Step -1
			Call mcolUserEmployee.Remove(lngCounter)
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
		Clear()
		mcolUserEmployee = Nothing
	End Sub
End Class
