Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Keyed collection of clsCompanyLink objects over the VB Collection, indexed from 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyLinks_NET.clsCompanyLinks")> Public Class clsCompanyLinks

	'
	' *** CLASS clsCompanyLinks
	' *** MODULE clsCompanyLinks
	' *** Description:
	' ***  This is a collection class for the CompanyLink class
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyLinks"

	' collection obect
	Private mcolCompanyLink As Collection
	
	' ****************************************************************
	' Collection objects read only property definitions
	'
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the inner collection itself rather than a copy, so changes made through it
			' show up here without passing through Add.
			CollectionObj = mcolCompanyLink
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
	Public Function Add(Optional vstrKey As String = "") As clsCompanyLink
		On Error GoTo Add_Error
		
		Dim objNewMember As clsCompanyLink
		objNewMember = New clsCompanyLink

		' With an empty key the item is added unkeyed and can then be found only by its index.
		If VB.Len(vstrKey) = 0 Then
			mcolCompanyLink.Add(objNewMember)
		Else
			' Raises an error when the key already exists; key matching ignores case, so "A1" and
			' "a1" count as the same key.
			mcolCompanyLink.Add(objNewMember, vstrKey)
		End If
		
		' return the object created
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
		
' Names this class and method as the error source when the source is still the assembly name, then
' raises the error again for the caller.
Add_Error: 
		Dim objError As ErrObject
		objError = Err
		
		If objError.Source = My.Application.Info.AssemblyName Then
			objError.Source = "clsCompanyLinks" & "." & "Add"
		End If
		
		objError.Raise(Err.Number, objError.Source, Err.Description)
		
		Add = Nothing
		'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objError = Nothing
		
	End Function
	
	''' <summary>
	''' Looks up by key when given a String and by 1-based position when given a number; an unknown
	''' key or a bad index raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyLink
		Get
			' Must add return type in function definition
			' used when referencing an element by its key
			'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanyLink.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolCompanyLink.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCompanyLink.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' used when removing an element from the collection
		' vvntIndexOrKey contains either the Index or Key, which is why
		' it is declared as a Variant
		' Syntax: x.Remove(xyz)
		
		mcolCompanyLink.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		' remove all items from the collection
		
		Dim lngCounter As Integer
		' Works from the end because each removal shifts later items down; with 3 items it removes
		' 3, 2, then 1. When empty, the loop does not run.
		For lngCounter = mcolCompanyLink.Count() To 1 Step -1
			mcolCompanyLink.Remove(lngCounter)
		Next 
	End Sub


	' **********************************************************************************
	' Class Creation and Destruction
	'
	Private Sub Class_Initialize_Renamed()
		
		' creates the collection when this class is created
		mcolCompanyLink = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		' destroys collection when this class is terminated
		mcolCompanyLink = Nothing
	End Sub

	''' <summary>
	''' Called only when the garbage collector finalizes this object, so the items are not released
	''' at any set point.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
