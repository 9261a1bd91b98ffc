''' <summary>
''' Wraps a 1-based Visual Basic Collection of clsUserCompany objects. Add creates a blank item,
''' stores it under an optional key and returns it to be filled, while Item, Count, Remove and Clear
''' forward to the same collection. The error handler tests the error source against the application
''' title, not the assembly name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserCompanys_NET.clsUserCompanys")>
Public Class clsUserCompanys
	Private Const mstr_MODULE_NAME As String = "clsUserCompanys"
	
	Private mcolUserCompany As Collection
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserCompany
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserCompany
		On Error GoTo ErrHandler
		
		Dim objNew As clsUserCompany
		
		
		objNew = New clsUserCompany
		
		' A null or empty key adds the item unkeyed; a duplicate key makes Collection.Add raise an
		' error.
		If Len(vstrKey) = 0 Then
			mcolUserCompany.Add(objNew)
		Else
			mcolUserCompany.Add(objNew, vstrKey)
		End If
		
		Add = objNew
		objNew = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			' UCase on both sides makes the comparison ignore case, so a source differing from the
			' title only in capitals is still relabelled.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsUserCompanys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserCompany
		Get
			Item = mcolUserCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolUserCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolUserCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' Removes from the highest index down, so every index used still exists when it is
		' removed.
		For lngCounter = mcolUserCompany.Count To 1 Step -1
			mcolUserCompany.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolUserCompany = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		' Unlike its sibling collection classes, this drops the reference without calling Clear
		' first.
		mcolUserCompany = Nothing
		
	End Sub
End Class
