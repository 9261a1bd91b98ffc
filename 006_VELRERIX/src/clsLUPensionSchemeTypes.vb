Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keyed collection of clsLUPensionSchemeType items; positions start at 1.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUPensionSchemeTypes_NET.clsLUPensionSchemeTypes")> Public Class clsLUPensionSchemeTypes
	
	Private mcolLUPensionSchemeType As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeTypes"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPensionSchemeType
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPensionSchemeType
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUPensionSchemeType As New clsLUPensionSchemeType
		
		If Len(vstrKey) = 0 Then
			mcolLUPensionSchemeType.Add(objAddedLUPensionSchemeType)
		Else
			mcolLUPensionSchemeType.Add(objAddedLUPensionSchemeType, vstrKey)
		End If
		
		' Hands back the stored instance, so fields set afterwards show through Item.
		Add = objAddedLUPensionSchemeType
		objAddedLUPensionSchemeType = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' Relabels only errors whose source equals the application title, ignoring case.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPensionSchemeTypes.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Add = Nothing
		
	End Function 
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPensionSchemeType
		Get
			' A string selects by key, a number by position; either raises an error when absent.
			Item = mcolLUPensionSchemeType.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPensionSchemeType.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolLUPensionSchemeType.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLUPensionSchemeType.Count
		
		Do While (lngLargestKey >= 1)
			
			' With 2 items this removes position 2, then 1, so no later item slides into a removed
			' slot.
			mcolLUPensionSchemeType.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPensionSchemeType = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUPensionSchemeType = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
