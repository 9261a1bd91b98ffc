Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLUAEODeduction items on a Collection that counts from 1. Keys are optional, compared
''' without regard to case, and must be unique.
''' </summary>
<ProgId("clsLUAEODeductions_NET.clsLUAEODeductions")> _
Public Class clsLUAEODeductions

	Private Const mstr_MODULE_NAME As String = "clsLUAEODeductions"

	'local variable to hold collection
	Dim mcolLUAEODeduction As Collection

	''' <summary>
	''' An empty key adds the item without a key, so it can only be reached by position. A key
	''' already in use raises an error and nothing is added.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLUAEODeduction
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLUAEODeduction
		objNewMember = New clsLUAEODeduction

		If Len(vstrKey) = 0 Then
			mcolLUAEODeduction.Add(objNewMember)
		Else
			mcolLUAEODeduction.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		' Only the local reference is dropped; the collection and the caller still hold the item.
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUAEODeductions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' A string is taken as a key and a number as a position from 1. An unknown key or out-of-range
	''' position raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUAEODeduction
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLUAEODeduction.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' Returns the live inner collection, so changes made through it change this list too.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLUAEODeduction
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLUAEODeduction.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLUAEODeduction.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Counts down so each removal leaves the positions still to visit unchanged. On an empty
		' list the loop does not run.
		For lngCounter = mcolLUAEODeduction.Count To 1 Step -1
			mcolLUAEODeduction.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLUAEODeduction = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLUAEODeduction = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub


End Class
