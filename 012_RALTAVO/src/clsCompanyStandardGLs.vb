Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keyed collection of clsCompanyStandardGL objects over the VB Collection, indexed from 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyStandardGLs_NET.clsCompanyStandardGLs")> Public Class clsCompanyStandardGLs

	' *** CLASS - clsCompanyStandardGLs *** 
	' *** DESCRIPTION - Collection of CompanyStandardGL Class objects *** 

	Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGLs"

	' collection obect
	Private mcolCompanyStandardGL As Collection

	' ****************************************************************
	' Collection objects read only property definitions
	'
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the inner collection itself, so changes made through it also change this
			' collection, without passing through Add.
			CollectionObj = mcolCompanyStandardGL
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
	Public Function Add(Optional vstrKey As String = "") As clsCompanyStandardGL

		On Error GoTo Add_Error

		Dim objNewMember As clsCompanyStandardGL
		objNewMember = New clsCompanyStandardGL

		' With an empty key the item is added unkeyed, so afterwards it can be found only by
		' index.
		If VB.Len(vstrKey) = 0 Then
			mcolCompanyStandardGL.Add(objNewMember)
		Else
			' Raises an error if the key is already taken; keys are matched without regard to
			' case, so "A1" and "a1" clash.
			mcolCompanyStandardGL.Add(objNewMember, vstrKey)
		End If

		' return the object created
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing

		Exit Function

' Sets the error source to this class and method while it still holds the assembly name, then
' raises the error again to the caller.
Add_Error:
		Dim objError As ErrObject
		objError = Err

		If objError.Source = My.Application.Info.AssemblyName Then
			objError.Source = "clsCompanyStandardGLs" & "." & "Add"
		End If

		objError.Raise(Err.Number, objError.Source, Err.Description)

		Add = Nothing
		'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objError = Nothing

	End Function

	''' <summary>
	''' Looks up by key for a String and by 1-based index for a number; a key not present or an
	''' index out of range raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyStandardGL
		Get
			' Must add return type in function definition
			' used when referencing an element by its key
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanyStandardGL.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolCompanyStandardGL.Item(vvntIndexOrKey)
		End Get
	End Property


	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyStandardGL.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' used when removing an element from the collection
		' vvntIndexOrKey contains either the Index or Key, which is why
		' it is declared as a Variant
		' Syntax: x.Remove(xyz)

		mcolCompanyStandardGL.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		' remove all items from the collection

		Dim lngCounter As Integer
		' Runs backwards because each removal moves later items down one place; 3 items go as 3,
		' 2, 1. An empty collection skips the loop.
		For lngCounter = mcolCompanyStandardGL.Count() To 1 Step -1
			mcolCompanyStandardGL.Remove(lngCounter)
		Next 
	End Sub


	' **********************************************************************************
	' Class Creation and Destruction
	'
	Private Sub Class_Initialize_Renamed()

		' creates the collection when this class is created
		mcolCompanyStandardGL = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		Call Clear()
		' destroys collection when this class is terminated
		mcolCompanyStandardGL = Nothing
	End Sub
	''' <summary>
	''' Runs only when the garbage collector finalizes this object, so the items are not released at
	''' any fixed point.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
