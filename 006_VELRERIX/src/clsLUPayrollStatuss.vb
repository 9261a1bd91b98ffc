Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Keyed collection of clsLUPayrollStatus items over a 1-based Collection.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUPayrollStatuss_NET.clsLUPayrollStatuss")> Public Class clsLUPayrollStatuss
	
	Private mcolLUPayrollStatus As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatuss"
	
	''' <summary>
	''' Returns the live inner collection, so edits made through it change this object.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayrollStatus
		End Get
	End Property
	
	
	' Method	: add
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayrollStatus
		
		On Error GoTo ErrorHandler
		
		Dim objAddedLUPayrollStatus As New clsLUPayrollStatus
		
		If Len(vstrKey) = 0 Then
			mcolLUPayrollStatus.Add(objAddedLUPayrollStatus)
		Else
			mcolLUPayrollStatus.Add(objAddedLUPayrollStatus, vstrKey)
		End If
		
		Add = objAddedLUPayrollStatus
		objAddedLUPayrollStatus = Nothing
		
		Exit Function
		
ErrorHandler: 
		With Err
			' Errors from other sources keep their source; the title match ignores case.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayrollStatuss.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		Add = Nothing
		
	End Function 
	
	
	' Method	: Item
	' Purpose    :
	'                gets ref to a particular object
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayrollStatus
		Get
			' Keys are strings, and positions are numbers starting at 1.
			Item = mcolLUPayrollStatus.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	' Method	: Count
	' Purpose    :
	'                gets the count of the collection
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPayrollStatus.Count
		End Get
	End Property
	
	
	' Method	: Remove
	' Purpose    :
	'                removes a particular object from the collection
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		' Removing by position shifts every later item down by one.
		mcolLUPayrollStatus.Remove(vvntIndexOrKey)
		
	End Sub
	
	' Method	: Clear
	' Purpose    :
	'                Clears out the collection
	Public Sub Clear()
		
		Dim lngLargestKey As Integer
		lngLargestKey = mcolLUPayrollStatus.Count
		
		' Walking down from Count means each removal targets the current last item.
		Do While (lngLargestKey >= 1)
			
			mcolLUPayrollStatus.Remove(lngLargestKey)
			lngLargestKey = lngLargestKey - 1
		Loop 
		
	End Sub
	
	' Method	 : Class_Initialize
	' Purpose   : creation of the object
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPayrollStatus = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' Method	 : Class_Terminate
	' Purpose   : destruction of the object
	Private Sub Class_Terminate_Renamed()
		
		Call Clear
		
		mcolLUPayrollStatus = Nothing
		
	End Sub
	Protected Overloads Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
