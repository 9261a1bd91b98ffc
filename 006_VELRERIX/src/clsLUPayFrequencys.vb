Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

<Runtime.InteropServices.ProgId("clsLUPayFrequencys_NET.clsLUPayFrequencys")> Public Class clsLUPayFrequencys
	
	Private mcolLUPayFrequency As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayFrequencys"

	''' <summary>
	''' Exposes the inner collection, so callers can change it without going through Add.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayFrequency
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayFrequency
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUPayFrequency As New clsLUPayFrequency
		
		If Len(vstrKey) = 0 Then
			mcolLUPayFrequency.Add(objAddedLUPayFrequency)
		Else
			mcolLUPayFrequency.Add(objAddedLUPayFrequency, vstrKey)
		End If
		
		Add = objAddedLUPayFrequency
		objAddedLUPayFrequency = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' Only errors whose source matches the application title, in any case, get this
			' method's name.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayFrequencys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Add = Nothing
		
	End Function 
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayFrequency
		Get
			' Strings look up by key, numbers by 1-based position.
			Item = mcolLUPayFrequency.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPayFrequency.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolLUPayFrequency.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLUPayFrequency.Count
		
		' Removal runs from Count down to 1; with 4 items it removes 4, 3, 2, 1 and never hits a
		' shifted index.
		Do While (lngLargestKey >= 1)
			
			mcolLUPayFrequency.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPayFrequency = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUPayFrequency = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
