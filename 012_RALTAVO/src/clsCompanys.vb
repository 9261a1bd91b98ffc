Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keyed collection of clsCompany objects over the VB Collection, with indexes starting at 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanys_NET.clsCompanys")> Public Class clsCompanys

	' *** CLASS - clsCompanys *** 
	' *** DESCRIPTION - Collection of Company Class objects *** 

	Private Const mstr_MODULE_NAME As String = "clsCompanys"

	' collection obect
	Private mcolCompany As Collection
	
	' ****************************************************************
	' Collection objects read only property definitions
	'
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the inner collection itself, so items added or removed through it change
			' this collection as well, bypassing Add.
			CollectionObj = mcolCompany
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
	Public Function Add(Optional vstrKey As String = "") As clsCompany

		Dim objNewMember As clsCompany

		On Error GoTo Add_Error

		objNewMember = New clsCompany

		' An empty key adds the item with no key, so it can be reached only by index afterwards.
		If VB.Len(vstrKey) = 0 Then
			mcolCompany.Add(objNewMember)
		Else
			' Fails when the key already exists; keys match without regard to case, so "A1" and
			' "a1" are the same key.
			mcolCompany.Add(objNewMember, vstrKey)
		End If

		' return the object created
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing

		Exit Function

' If the error source is still the assembly name it becomes this class and method; the error is
' then raised again to the caller.
Add_Error:
		Dim objError As ErrObject
		objError = Err

		If objError.Source = My.Application.Info.AssemblyName Then
			objError.Source = "clsCompanys" & "." & "Add"
		End If

		objError.Raise(Err.Number, objError.Source, Err.Description)

		Add = Nothing
		'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objError = Nothing

	End Function

	''' <summary>
	''' A String argument is used as a key and a number as a 1-based index; an unknown key or an
	''' index out of range raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompany
		Get
			' Must add return type in function definition
			' used when referencing an element by its key
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompany.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolCompany.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompany.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' used when removing an element from the collection
		' vvntIndexOrKey contains either the Index or Key, which is why
		' it is declared as a Variant
		' Syntax: x.Remove(xyz)

		mcolCompany.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		' remove all items from the collection

		Dim lngCounter As Integer
		' Counts down because each removal shifts later items down; with 3 items the order is 3,
		' 2, 1. Nothing runs when the collection is empty.
		For lngCounter = mcolCompany.Count() To 1 Step - 1
			mcolCompany.Remove(lngCounter)
		Next 
	End Sub


	' **********************************************************************************
	' Class Creation and Destruction
	'
	Private Sub Class_Initialize_Renamed()

		' creates the collection when this class is created
		mcolCompany = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		Call Clear()
		' destroys collection when this class is terminated
		mcolCompany = Nothing
	End Sub

	''' <summary>
	''' Called only when the garbage collector finalizes this object, so items are not let go at any
	''' fixed time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	''' <summary>
	''' Performs the same lookup as the default Item property, under a name callers can write out,
	''' with the same errors for a missing key or a bad index.
	''' </summary>
	Public ReadOnly Property colItem(ByVal vvntIndexOrKey As Object) As clsCompany
		Get
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			colItem = mcolCompany.Item(vvntIndexOrKey)
		End Get
	End Property
End Class
