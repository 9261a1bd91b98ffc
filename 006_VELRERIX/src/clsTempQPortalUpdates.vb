' Keeps an ordered, optionally keyed list of clsTempQPortalUpdate objects in a
' Microsoft.VisualBasic.Collection created by the constructor. Add builds each item, stores it and
' returns the same reference for the caller to fill in. Item, Count, Remove and Clear all work on
' that one collection, which CollectionObj also exposes directly.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsTempQPortalUpdates")> _
Public Class clsTempQPortalUpdates
	
	Private mcolTempQPortalUpdate As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsTempQPortalUpdates"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempQPortalUpdate
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTempQPortalUpdate
		
		On Error GoTo Add_ERR
		
		Dim lobjTempQPortalUpdate As clsTempQPortalUpdate
		lobjTempQPortalUpdate = New clsTempQPortalUpdate
		' An empty key stores the item without a key, so only its 1-based index can find it; a
		' duplicate key makes Collection.Add raise an error and nothing is added.
		If Len(vstrKey) = 0 Then
			mcolTempQPortalUpdate.Add(lobjTempQPortalUpdate)
		Else 
			mcolTempQPortalUpdate.Add(lobjTempQPortalUpdate, vstrKey)
		End If
		Add = lobjTempQPortalUpdate
		lobjTempQPortalUpdate = Nothing
		Exit Function

Add_ERR: 

		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempQPortalUpdates.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempQPortalUpdate
		Get 
			Item = mcolTempQPortalUpdate.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolTempQPortalUpdate.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTempQPortalUpdate.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' Removing from the last index down keeps the lower indexes stable; an empty collection
		' runs the loop zero times.
		For lngCounter = mcolTempQPortalUpdate.Count To 1 Step -1
			Call mcolTempQPortalUpdate.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolTempQPortalUpdate = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolTempQPortalUpdate = Nothing
	End Sub
End Class
