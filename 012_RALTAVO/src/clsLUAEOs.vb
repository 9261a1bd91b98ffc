Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLUAEO items, counted from 1, with optional unique keys matched without regard to
''' case.
''' </summary>
<ProgId("clsLUAEOs_NET.clsLUAEOs")> _
Public Class clsLUAEOs

	Private Const mstr_MODULE_NAME As String = "clsLUAEOs"


	'local variable to hold collection
	Dim mcolLUAEO As Collection

	''' <summary>
	''' An empty key leaves the item reachable only by position. A duplicate key raises an error
	''' before anything is stored.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLUAEO
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLUAEO
		objNewMember = New clsLUAEO

		If Len(vstrKey) = 0 Then
			mcolLUAEO.Add(objNewMember)
		Else
			mcolLUAEO.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUAEOs.Add"
			End If
			' Re-raises with the original number and description, so callers see the first
			' failure.
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Strings are keys, numbers are positions from 1; a miss raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUAEO
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLUAEO.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' The live inner collection is returned; removals through it show up in Count here.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLUAEO
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLUAEO.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLUAEO.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		For lngCounter = mcolLUAEO.Count To 1 Step -1
			mcolLUAEO.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLUAEO = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLUAEO = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		' Called when the garbage collector finalizes this object, not at a fixed time.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub


End Class
