' Keeps an ordered, optionally keyed list of clsUserCompany records in a
' Microsoft.VisualBasic.Collection built in the constructor. Add creates each record and returns
' it for the caller to fill.
Imports System.Runtime.InteropServices

<ProgId("clsUserCompanys_NET.clsUserCompanys")> _
Public Class clsUserCompanys
	
	Private mcolUserCompany As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsUserCompanys"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserCompany
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserCompany
		
		On Error GoTo Add_ERR
		
		Dim lobjUserCompany As clsUserCompany
		lobjUserCompany = New clsUserCompany
		If Len(vstrKey) = 0 Then
			mcolUserCompany.Add(lobjUserCompany)
		Else 
			mcolUserCompany.Add(lobjUserCompany, vstrKey)
		End If
		Add = lobjUserCompany
		lobjUserCompany = Nothing
		Exit Function
		
Add_ERR: 
		
		With Err
			' The Source match ignores case and compares against the application title, not the
			' assembly name; either way the error is raised again with the same number and
			' description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsUserCompanys.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserCompany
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
		
		For lngCounter = mcolUserCompany.Count To 1 Step -1
			Call mcolUserCompany.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolUserCompany = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Drops the collection reference without calling Clear; any later member call then fails
	''' because the collection is Nothing.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		mcolUserCompany = Nothing
	End Sub
End Class
