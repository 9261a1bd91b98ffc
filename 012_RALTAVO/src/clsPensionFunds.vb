Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Keyed wrapper around a Visual Basic Collection of clsPensionFund objects. Positions are 1-based
''' and shift down after each removal.
''' </summary>
<ProgId("clsPensionFunds_NET.clsPensionFunds")> Public Class clsPensionFunds
	'------------------------------------------------------------------------------------------------------------
	'   Constants
	
	Const mstr_MODULE_NAME As String = "clsPensionFunds"
	
	'----------------------------------------------------------------------------------------
	'module level variable declarations
	
	Private mcolPensionFund As Collection
	'----------------------------------------------------------------------------------------
	'class level property declarations
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the live internal collection, not a copy. Changes made through it show here
			' too, and items added there need not be clsPensionFund objects.
			CollectionObj = mcolPensionFund
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionFund
		'----------------------------------------------------------------------------------------
		' Procedure : Add
		' DateTime  : 08/01/2002 09:41
		' Purpose   : Add at an object to the collection
		' Params    : (optional) create a key
		' Returns   : Object to be added to the collection
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim objPensionFund As clsPensionFund
		
		'create a new object
		objPensionFund = New clsPensionFund
		
		' Len gives 0 for both an empty string and Nothing, so either one adds the fund without a
		' key. The fund can then be reached only by position.
		If Len(vstrKey) = 0 Then
			mcolPensionFund.Add(objPensionFund)
		Else
			' A key already in the collection makes Add fail, and the handler below raises that
			' error to the caller.
			mcolPensionFund.Add(objPensionFund, vstrKey)
		End If
		
		'return the object created
		Add = objPensionFund
		' This only clears the local reference. The collection and the caller still hold the fund.
		objPensionFund = Nothing
		
		Exit Function
		
ErrLabel: 
		With Err 
			' This comparison is case-sensitive and uses the assembly name. Errors raised by other
			' components keep their own Source.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPensionFunds.Add"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' An Integer is taken as a 1-based position and a String as a key. A missing key or an
	''' out-of-range position raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionFund
		Get
			'----------------------------------------------------------------------------------------
			' Procedure : Item
			' DateTime  : 08/01/2002 09:41
			' Purpose   : Bring an object out from the collection
			' Params    : Index or key
			' Returns   : Object
			' Dependencies : None
			'----------------------------------------------------------------------------------------
			
			Item = mcolPensionFund.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------
			' Procedure : Count
			' DateTime  : 08/01/2002 09:41
			' Purpose   : Bring out the number of items in the collection
			' Params    : no params
			' Returns   : Integer
			' Dependencies : None
			'----------------------------------------------------------------------------------------
			
			Count = mcolPensionFund.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------
		' Procedure : Remove
		' DateTime  : 08/01/2002 09:41
		' Purpose   : Remove an item from the collection
		' Params    : Index or key of item to be removed
		' Returns   : Nothing
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		
		mcolPensionFund.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'----------------------------------------------------------------------------------------
		' Procedure : Clear
		' DateTime  : 08/01/2002 09:41
		' Purpose   : Clear out all the items in the collection
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		Dim lngLoop As Integer
		
		'loop through the collection and remove each member
		For lngLoop = mcolPensionFund.Count To 1 Step -1
			' The loop runs from Count down to 1, so each removal leaves the lower positions
			' unchanged. With 3 funds it removes 3, then 2, then 1. An empty collection skips the
			' loop.
			mcolPensionFund.Remove(lngLoop)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------
		' Procedure : Class_Initialize
		' DateTime  : 08/01/2002 09:41
		' Purpose   : Class Initialise kludge
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		mcolPensionFund = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		' The collection must exist before any member is used, so it is created in the
		' constructor.
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' After this runs the collection is Nothing, so any later member call on the same instance
	''' fails.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------
		' Procedure : Class_Terminate
		' DateTime  : 08/01/2002 09:41
		' Purpose   : Class Terminate kludge
		' Params    : None
		' Returns   : None
		' Dependencies : None
		'----------------------------------------------------------------------------------------
		
		'clean up collection by clearing it
		Call Clear()
		
		'destroy the collections
		mcolPensionFund = Nothing
	End Sub
End Class
