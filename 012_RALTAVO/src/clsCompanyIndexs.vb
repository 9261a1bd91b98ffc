Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keyed collection of clsCompanyIndex objects over the VB Collection, whose indexes start at 1,
''' not 0.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyIndexs_NET.clsCompanyIndexs")> Public Class clsCompanyIndexs

	'
	' *** CLASS clsCompanyIndexs
	' *** MODULE clsCompanyIndexs
	' *** Description:
	' ***  This is a collection class for the CompanyIndex class
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyIndexs"

	' collection obect
	Private mcolCompanyIndex As Collection
	
	' ****************************************************************
	' Collection objects read only property definitions
	'
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Hands back the inner collection itself, so anything added or removed through it
			' changes this collection too, bypassing Add.
			CollectionObj = mcolCompanyIndex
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
	Public Function Add(Optional vstrKey As String = "") As clsCompanyIndex
		On Error GoTo Add_Error
		
		Dim objNewMember As clsCompanyIndex
		objNewMember = New clsCompanyIndex
		
		' An empty key adds the item with no key, so it can then be reached only by its index.
		If VB.Len(vstrKey) = 0 Then
			mcolCompanyIndex.Add(objNewMember)
		Else
			' Fails if the key is already in use; keys are matched without regard to case, so "A1"
			' and "a1" clash.
			mcolCompanyIndex.Add(objNewMember, vstrKey)
		End If
		
		' return the object created
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
		
' Puts this class and method in the error source when it still holds the assembly name, then
' raises the same error to the caller.
Add_Error: 
		Dim objError As ErrObject
		objError = Err
		
		If objError.Source = My.Application.Info.AssemblyName Then
			objError.Source = "clsCompanyIndexs" & "." & "Add"
		End If
		
		objError.Raise(Err.Number, objError.Source, Err.Description)
		
		Add = Nothing
		'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objError = Nothing
		
	End Function
	
	''' <summary>
	''' A String argument is looked up as a key and a number as a 1-based index; a missing key or an
	''' index out of range raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyIndex
		Get
			' Must add return type in function definition
			' used when referencing an element by its key
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanyIndex.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolCompanyIndex.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyIndex.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' used when removing an element from the collection
		' vvntIndexOrKey contains either the Index or Key, which is why
		' it is declared as a Variant
		' Syntax: x.Remove(xyz)
		
		mcolCompanyIndex.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		' remove all items from the collection
		
		Dim lngCounter As Integer
		' Counts down because each removal moves later items down one place; with 3 items it
		' removes 3, then 2, then 1. An empty collection skips the loop.
		For lngCounter = mcolCompanyIndex.Count() To 1 Step -1
			mcolCompanyIndex.Remove(lngCounter)
		Next 
	End Sub


	' **********************************************************************************
	' Class Creation and Destruction
	'
	Private Sub Class_Initialize_Renamed()
		
		' creates the collection when this class is created
		mcolCompanyIndex = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		' destroys collection when this class is terminated
		mcolCompanyIndex = Nothing
	End Sub
	''' <summary>
	''' Runs only when the garbage collector finalizes this object, so the items are not let go at
	''' any fixed time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
