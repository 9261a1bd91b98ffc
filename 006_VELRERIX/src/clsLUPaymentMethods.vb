Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keyed collection of clsLUPaymentMethod items; positions are 1-based.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUPaymentMethods_NET.clsLUPaymentMethods")> Public Class clsLUPaymentMethods
	
	Private mcolLUPaymentMethod As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUPaymentMethods"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPaymentMethod
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPaymentMethod
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUPaymentMethod As New clsLUPaymentMethod
		
		If Len(vstrKey) = 0 Then
			mcolLUPaymentMethod.Add(objAddedLUPaymentMethod)
		Else
			mcolLUPaymentMethod.Add(objAddedLUPaymentMethod, vstrKey)
		End If
		
		' The caller gets the stored instance, so later edits to it show through Item.
		Add = objAddedLUPaymentMethod
		objAddedLUPaymentMethod = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' The source match is against the application title and is case-insensitive.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPaymentMethods.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Add = Nothing
		
	End Function 
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPaymentMethod
		Get
			' A missing key or out-of-range position raises an error instead of returning Nothing.
			Item = mcolLUPaymentMethod.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPaymentMethod.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolLUPaymentMethod.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLUPaymentMethod.Count
		
		' Counting down keeps every removal at the end of the collection.
		Do While (lngLargestKey >= 1)
			
			mcolLUPaymentMethod.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPaymentMethod = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUPaymentMethod = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
