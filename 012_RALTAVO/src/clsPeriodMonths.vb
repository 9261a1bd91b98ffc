Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Keyed wrapper around a Visual Basic Collection of clsPeriodMonth objects. Positions are 1-based
''' and shift down after each removal.
''' </summary>
<ProgId("clsPeriodMonths_NET.clsPeriodMonths")> Public Class clsPeriodMonths
'------------------------------------------------------------------------------------------------------------
'   Constants

	Const mstr_MODULE_NAME As String = "clsPeriodMonths"
	
	'----------------------------------------------------------------------------------------
	'module level variable declarations
	
	Private mcolPeriodMonth As Collection
	'----------------------------------------------------------------------------------------
	'class level property declarations
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the live internal collection, not a copy. Adds or removals made through it
			' change this wrapper too, and an item added there need not be a clsPeriodMonth.
			CollectionObj = mcolPeriodMonth
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPeriodMonth
		'----------------------------------------------------------------------------------------
		' Procedure : Add
		' DateTime  : 03/12/2001 09:35
		' Purpose   : Add at an object to the collection
		' Params    : (optional) create a key
		' Returns   : Object to be added to the collection
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim objNew As clsPeriodMonth
		
		'create a new object
		objNew = New clsPeriodMonth
		
		' Len gives 0 for both an empty string and Nothing, so either one adds the item without a
		' key. The item can then be reached only by position.
		If Len(vstrKey) = 0 Then
			mcolPeriodMonth.Add(objNew)
		Else
			' A key already in the collection makes Add fail, and the handler below raises that
			' error to the caller.
			mcolPeriodMonth.Add(objNew, vstrKey)
		End If
		
		'return the object created
		Add = objNew
		' This only clears the local reference. The collection and the caller still hold the
		' object.
		objNew = Nothing
		
		Exit Function
		
ErrLabel: 
		With Err 
			' Source is renamed only when the error came from this application, compared without
			' regard to case. Errors from other components keep their own Source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsPeriodMonths.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' An Integer is taken as a 1-based position and a String as a key. A missing key or an
	''' out-of-range position raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPeriodMonth
		Get
			'----------------------------------------------------------------------------------------
			' Procedure : Item
			' DateTime  : 03/12/2001 09:35
			' Purpose   : Bring an object out from the collection
			' Params    : Index or key
			' Returns   : Object
			' Dependencies : None
			'----------------------------------------------------------------------------------------
			
			Item = mcolPeriodMonth.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------
			' Procedure : Count
			' DateTime  : 03/12/2001 09:35
			' Purpose   : Bring out the number of items in the collection
			' Params    : no params
			' Returns   : Integer
			' Dependencies : None
			'----------------------------------------------------------------------------------------
			
			Count = mcolPeriodMonth.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------
		' Procedure : Remove
		' DateTime  : 03/12/2001 09:35
		' Purpose   : Remove an item from the collection
		' Params    : Index or key of item to be removed
		' Returns   : Nothing
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		
		mcolPeriodMonth.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'----------------------------------------------------------------------------------------
		' Procedure : Clear
		' DateTime  : 03/12/2001 09:35
		' Purpose   : Clear out all the items in the collection
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		
		'loop through the collection and remove each member
		Dim lngLoop As Integer
		' Removing from the last position down keeps the remaining positions valid. Going upward
		' with 3 items would remove 1, then 2, then fail at 3, because only one item is left by
		' then. On an empty collection the loop does not run.
		For lngLoop = mcolPeriodMonth.Count To 1 Step -1
			mcolPeriodMonth.Remove(lngLoop)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------
		' Procedure : Class_Initialize
		' DateTime  : 03/12/2001 09:35
		' Purpose   : Class Initialise kludge
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		mcolPeriodMonth = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		' Creating the collection here means Add, Item, Count and Clear never meet a Nothing
		' collection on a new instance.
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' After this runs the collection is Nothing, so any later member call on the same instance
	''' fails.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------
		' Procedure : Class_Terminate
		' DateTime  : 03/12/2001 09:35
		' Purpose   : Class Terminate kludge
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		'clean up collection by clearing it
		Call Clear()
		
		'destroy the collections
		mcolPeriodMonth = Nothing
	End Sub
End Class
