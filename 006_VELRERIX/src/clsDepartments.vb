Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Registered for COM under this ProgId. It holds clsDepartment objects in a 1-based Visual Basic
''' Collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartments_NET.clsDepartments")> _
Public Class clsDepartments
	'------------------------------------------------------------
	'- Code for the Class Module:    clsDepartments
	'
	'- Created on: 27-06-2006 16:05:14:
	'------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "clsDepartments"
	Private mcolDepartment As Collection
	
	
	''' <summary>
	''' Returns the live internal collection, not a copy, so changes made through it bypass Add and
	''' the typed Item.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			
			'------------------------------------------------------------
			'- gets the collection from this object
			'------------------------------------------------------------
			CollectionObj = mcolDepartment
			
		End Get
	End Property
	
	''' <summary>
	''' An empty key adds the member unkeyed, so it can be reached only by index. Keys compare
	''' without case, and a key already present makes Collection.Add fail, with the error raised
	''' again.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDepartment
		'------------------------------------------------------------
		'- Adds a clsDepartment object to this class
		'------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Dim objNewMember As clsDepartment
		objNewMember = New clsDepartment
		
		'----------------------------------------------------------
		'- set the properties passed into the method
		'----------------------------------------------------------
		If Len(vstrKey) = 0 Then
			
			mcolDepartment.Add(objNewMember)
		Else
			
			mcolDepartment.Add(objNewMember, vstrKey)
		End If
		
		Add = objNewMember
		
		
' Clearing the local does not affect the reference already returned through Add.
ExitLabel: 
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objNewMember = Nothing
        Exit Function


' Errors whose source is this assembly are relabelled with this method's name; other sources are
' kept.
ErrLabel: 
		With Err
			
			If .Source = My.Application.Info.AssemblyName Then
				
				.Source = "clsDepartments.Add"
				
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Indexes start at 1. An unknown key or an out-of-range index raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDepartment
		Get
			Item = mcolDepartment.Item(vvntIndexOrKey)
		End Get
	End Property
	
	' Lets For Each run over the members.
	Public Function GetEnumerator() As System.Collections.IEnumerator
		GetEnumerator = mcolDepartment.GetEnumerator()
	End Function

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolDepartment.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'------------------------------------------------------------
		'- Removes a clsDepartment from the this class
		'------------------------------------------------------------
		mcolDepartment.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'------------------------------------------------------------
		'- Clear all clsDepartment objects from collection
		'------------------------------------------------------------
		Dim intCounter As Integer
		
		' Removes from the end so each removal leaves lower indexes in place. With 3 items it
		' removes 3, 2, 1, and it does nothing when empty.
		For intCounter = mcolDepartment.Count To 1 Step -1
			
			mcolDepartment.Remove(intCounter)
		Next 
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		'------------------------------------------------------------
		'- Create the object when this class is instantiated
		'------------------------------------------------------------
		mcolDepartment = New Collection
        End Sub
        Public Sub New()
            MyBase.New()
            Class_Initialize_Renamed()
        End Sub

        Private Sub Class_Terminate_Renamed()
        '------------------------------------------------------------
        '- Destroy the object when this class instance is destroyed
        '------------------------------------------------------------
        Call Clear()
        'UPGRADE_NOTE: Object mcolDepartment may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolDepartment = Nothing
    End Sub
    End Class
