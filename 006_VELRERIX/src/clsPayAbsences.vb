' Wraps a VB Collection of clsPayAbsence objects so that callers create, look up, count and remove
' them through one object. Add builds a new item, stores it under a string key if one is given,
' and returns it for the caller to fill in. Item and Remove accept either a 1-based position or
' that key. The constructor creates the Collection, and finalization empties it and releases it.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

<ProgId("clsPayAbsences_NET.clsPayAbsences")> Public Class clsPayAbsences
	
	Private Const mstr_MODULE_NAME As String = "clsPayAbsences"
	
	Private mcolPayAbsence As Collection
	
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAbsence
		End Get
	End Property
	
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAbsence
		' Purpose : Add a object to the collection
		
		Dim objPayAbsence As clsPayAbsence
		
		On Error GoTo ErrHandler
		
		objPayAbsence = New clsPayAbsence
		' An empty key stores the item without a key. A duplicate key makes Collection.Add raise
		' an error, which goes to ErrHandler.
		If Len(vstrKey) = 0 Then
			mcolPayAbsence.Add(objPayAbsence) 'No Key
		Else 
			mcolPayAbsence.Add(objPayAbsence, vstrKey) 'Has a Key
		End If
		
		Add = objPayAbsence
		objPayAbsence = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			' An error raised inside this assembly gets the source "clsPayAbsences.Add" and is
			' then re-raised with the same number and description.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & ".Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		Exit Function
		
	End Function
	
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAbsence
		Get
			Item = mcolPayAbsence.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayAbsence.Count
		End Get
	End Property
	
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' Purpose : Remove an object from the collection
		
		mcolPayAbsence.Remove(vvntIndexOrKey)
		
	End Sub
	
	
	Public Sub Clear()
		' Purpose : Remove all objects from the collection
		
		Dim lngIndex As Integer
		
		' Removing from Count down to 1 keeps the positions of the items still to be removed from
		' shifting.
		For lngIndex = mcolPayAbsence.Count To 1 Step -1
			mcolPayAbsence.Remove(lngIndex)
		Next lngIndex
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		' Purpose : Initialize - Called when created
		
		mcolPayAbsence = New Collection
		
	End Sub
	
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		' Purpose : Terminate - Called when the object is terminated
		
		Clear()
		mcolPayAbsence = Nothing
		
	End Sub
	
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
