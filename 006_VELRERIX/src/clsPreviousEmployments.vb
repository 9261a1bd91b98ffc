Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsPreviousEmployments_NET.clsPreviousEmployments")> Public Class clsPreviousEmployments

	Private Const mstr_MODULE_NAME As String = "clsPreviousEmployments"

	''' <summary>
	''' A 1-based Microsoft.VisualBasic.Collection. Keys are optional, unique and matched regardless
	''' of case.
	''' </summary>
	Private mcolPreviousEmployment As Collection

	''' <summary>
	''' Gives out the live internal collection. Changes made through it bypass Add and are not
	''' type-checked.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'*********************************************************************************************
			'* Property:     CollectionObj (Read Only) (Protected)
			'* Description:  Provide a handle on our collection object
			'*				  (When inheriting, use CType(...) to return as your specific type)
			'*********************************************************************************************
			CollectionObj = mcolPreviousEmployment
		End Get
	End Property

	''' <summary>
	''' Returns the same instance that was stored, so properties set afterwards are seen through
	''' Item.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPreviousEmployment
		'*********************************************************************************************
		'* Description: Add a new object to the collection
		'*********************************************************************************************

    Dim objNewMember As clsPreviousEmployment

		On Error GoTo ErrLabel

    objNewMember = New clsPreviousEmployment

		' An empty or Nothing key stores the item unkeyed, reachable only by position.
		If Len(vstrKey) = 0 Then
			mcolPreviousEmployment.Add(objNewMember)
		Else
			' A duplicate key, in any case, raises an error and the item is not added.
			mcolPreviousEmployment.Add(objNewMember, vstrKey)
		End If

		Add = objNewMember
		objNewMember = Nothing

		Exit Function
ErrLabel:
		With Err
			' Only a Source equal to this assembly's name is renamed to this method. Any other
			' Source passes through unchanged.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsPreviousEmployments.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		Add = Nothing
		Exit Function
	End Function

	''' <summary>
	''' A number is taken as a 1-based position and a String as a key. A missing key or a bad
	''' position raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPreviousEmployment
		Get
			'*********************************************************************************************
			'* Property:     Item (Read Only) (Public)
			'* Description:  Retrieve the indexed setting from the collection
			'*********************************************************************************************
			Item = mcolPreviousEmployment.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'*********************************************************************************************
			'* Property:     Count (Read Only) (Public)
			'* Description:  Count in collection
			'*********************************************************************************************
			Count = mcolPreviousEmployment.Count
		End Get
	End Property

	''' <summary>
	''' Later items move down one position after a removal.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'*********************************************************************************************
		'* Description: Remove an indexed item from the collection
		'*********************************************************************************************

		mcolPreviousEmployment.Remove(vvntIndexOrKey)

	End Sub

	Public Sub Clear()
		'*********************************************************************************************
		'* Description:  Remove all items
		'*********************************************************************************************
		Dim lngPreviousEmployment As Integer
		' Removes from the end so each position stays valid. An empty collection loops zero times.
		For lngPreviousEmployment = mcolPreviousEmployment.Count To 1 Step -1
			mcolPreviousEmployment.Remove(lngPreviousEmployment)
		Next lngPreviousEmployment

	End Sub

	Private Sub Class_Initialize_Renamed()
		'*********************************************************************************************
		'* Description:  Create the collection when this class is created
		'*********************************************************************************************
		mcolPreviousEmployment = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'*********************************************************************************************
		'* Description:  Destroy collection when this class is terminated
		'*********************************************************************************************
		Call Clear()
    mcolPreviousEmployment = Nothing
	End Sub

	''' <summary>
	''' Called only at garbage collection, not when the caller drops its last reference.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
