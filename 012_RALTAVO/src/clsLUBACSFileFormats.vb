Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLUBACSFileFormat items, counted from 1. Keys are optional, must be unique, and ignore
''' case.
''' </summary>
<ProgId("clsLUBACSFileFormats_NET.clsLUBACSFileFormats")> _
Public Class clsLUBACSFileFormats

	Private Const mstr_MODULE_NAME As String = "clsLUBACSFileFormats"

	'local variable to hold collection
	Dim mcolLUBACSFileFormat As Collection

	''' <summary>
	''' An item added with an empty key can only be found by position. A repeated key raises an
	''' error and the item is not kept.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLUBACSFileFormat
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLUBACSFileFormat
		objNewMember = New clsLUBACSFileFormat

		If Len(vstrKey) = 0 Then
			mcolLUBACSFileFormat.Add(objNewMember)
		Else
			mcolLUBACSFileFormat.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			' Errors from this assembly are tagged with this method as their source before being
			' raised again.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUBACSFileFormats.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' A string selects by key, a number by position from 1. Either raises an error if nothing
	''' matches.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUBACSFileFormat
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLUBACSFileFormat.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' Gives out the inner collection itself, so edits through it affect this list.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLUBACSFileFormat
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLUBACSFileFormat.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLUBACSFileFormat.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Works from the end so removals never shift a position the loop has yet to reach.
		For lngCounter = mcolLUBACSFileFormat.Count To 1 Step -1
			mcolLUBACSFileFormat.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLUBACSFileFormat = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLUBACSFileFormat = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
