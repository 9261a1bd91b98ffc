Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLUAEOIssuingBody items, counted from 1. Keys are optional and unique, and case is
''' ignored when comparing them.
''' </summary>
<ProgId("clsLUAEOIssuingBodys_NET.clsLUAEOIssuingBodys")> _
Public Class clsLUAEOIssuingBodys

	Private Const mstr_MODULE_NAME As String = "clsLUAEOIssuingBodys"

	'local variable to hold collection
	Dim mcolLUAEOIssuingBody As Collection

	''' <summary>
	''' Without a key the item can be reached only by position. Adding a key that is already present
	''' raises an error and leaves the list unchanged.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLUAEOIssuingBody
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLUAEOIssuingBody
		objNewMember = New clsLUAEOIssuingBody

		If Len(vstrKey) = 0 Then
			mcolLUAEOIssuingBody.Add(objNewMember)
		Else
			mcolLUAEOIssuingBody.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			' Only errors whose source is this assembly are renamed to this method; others pass on
			' with their own source.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUAEOIssuingBodys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Pass a string to look up by key or a number for a position starting at 1; anything not found
	''' raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUAEOIssuingBody
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLUAEOIssuingBody.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' This is the same collection object held here, not a copy.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLUAEOIssuingBody
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLUAEOIssuingBody.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLUAEOIssuingBody.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Removing from the last position down keeps earlier positions stable while the loop runs.
		For lngCounter = mcolLUAEOIssuingBody.Count To 1 Step -1
			mcolLUAEOIssuingBody.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLUAEOIssuingBody = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLUAEOIssuingBody = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
