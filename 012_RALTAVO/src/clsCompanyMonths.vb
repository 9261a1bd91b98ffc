Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keyed collection of clsCompanyMonth objects over the VB Collection, whose indexes run from 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyMonths_NET.clsCompanyMonths")> Public Class clsCompanyMonths

	'
	' *** CLASS clsCompanyMonths
	' *** MODULE clsCompanyMonths
	' *** Description:
	' ***  This is a collection class for the CompanyMonth class
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyMonths"

	' collection obect
	Private mcolCompanyMonth As Collection
	
	' ****************************************************************
	' Collection objects read only property definitions
	'
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Gives out the inner collection itself, so adds and removals made through it change
			' this collection too, without going through Add.
			CollectionObj = mcolCompanyMonth
		End Get
	End Property

	' ****************************************************************
	' Collection objects assignment and retrieval methods
	'
	' Purpose : Create a new object and add it into the collection object.
	'           At some point you may need to enhance this function to
	'           include error testing for duplicate entries, or adding
	'           this object to the back of the queue, by adding
	'           The after:= or Before:= argument
	'
	Public Function Add(Optional vstrKey As String = "") As clsCompanyMonth
		On Error GoTo Add_Error
		
		Dim objNewMember As clsCompanyMonth
		objNewMember = New clsCompanyMonth
		
		' An empty key adds the item without a key, leaving it reachable only by index.
		If VB.Len(vstrKey) = 0 Then
			mcolCompanyMonth.Add(objNewMember)
		Else
			' A key that is already present makes this call fail; keys are compared without regard
			' to case, so "A1" and "a1" collide.
			mcolCompanyMonth.Add(objNewMember, vstrKey)
		End If
		
		' return the object created
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
		
' When the error source is still the assembly name, it is replaced with this class and method, and
' the error is raised again to the caller.
Add_Error: 
		Dim objError As ErrObject
		objError = Err
		
		If objError.Source = My.Application.Info.AssemblyName Then
			objError.Source = "clsCompanyMonths" & "." & "Add"
		End If
		
		objError.Raise(Err.Number, objError.Source, Err.Description)
		
		Add = Nothing
		'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objError = Nothing
		
	End Function
	
	''' <summary>
	''' A String is taken as a key and a number as a 1-based index; an absent key or an index out of
	''' range raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyMonth
		Get
			' Must add return type in function definition
			' used when referencing an element by its key
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanyMonth.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolCompanyMonth.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyMonth.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' used when removing an element from the collection
		' vvntIndexOrKey contains either the Index or Key, which is why
		' it is declared as a Variant
		' Syntax: x.Remove(xyz)
		
		mcolCompanyMonth.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		' remove all items from the collection
		
		Dim lngCounter As Integer
		' Goes backwards because removing an item moves those after it down one place; 3 items are
		' removed as 3, 2, 1. An empty collection skips the loop.
		For lngCounter = mcolCompanyMonth.Count() To 1 Step - 1
			mcolCompanyMonth.Remove(lngCounter)
		Next 
	End Sub


	' **********************************************************************************
	' Class Creation and Destruction
	'
	Private Sub Class_Initialize_Renamed()
		
		' creates the collection when this class is created
		mcolCompanyMonth = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		' destroys collection when this class is terminated
		mcolCompanyMonth = Nothing
	End Sub
	''' <summary>
	''' Runs only when the garbage collector finalizes this object, so items are not released at a
	''' fixed time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
