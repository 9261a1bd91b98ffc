Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

<Runtime.InteropServices.ProgId("clsLUNICodes_NET.clsLUNICodes")> Public Class clsLUNICodes
	
	Private mcolLUNICode As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUNICodes"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUNICode
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUNICode
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUNICode As New clsLUNICode
		
		If Len(vstrKey) = 0 Then
			mcolLUNICode.Add(objAddedLUNICode)
		Else
			mcolLUNICode.Add(objAddedLUNICode, vstrKey)
		End If
		
		' Returns the stored instance, not a copy.
		Add = objAddedLUNICode
		objAddedLUNICode = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' Here the source is compared with the application title, ignoring case, rather than
			' with the assembly name.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUNICodes.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Add = Nothing
		
	End Function 
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUNICode
		Get
			' A string selects by key, a number by 1-based position; a missing entry raises an
			' error.
			Item = mcolLUNICode.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUNICode.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolLUNICode.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLUNICode.Count
		
		' Counting down from Count keeps each removal at the current end, so no position shifts.
		Do While (lngLargestKey >= 1)
			
			mcolLUNICode.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLUNICode = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUNICode = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
