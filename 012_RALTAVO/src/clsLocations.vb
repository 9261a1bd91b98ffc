Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLocation items, counted from 1. Keys are optional, must be unique, and ignore case.
''' </summary>
<ProgId("clsLocations_NET.clsLocations")> _
Public Class clsLocations

	Private Const mstr_MODULE_NAME As String = "clsLocations"


	'local variable to hold collection
	Private mcolLocation As Collection

	''' <summary>
	''' Items added without a key can be found only by position. A duplicate key raises an error and
	''' the location is not stored.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLocation
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLocation
		objNewMember = New clsLocation

		If Len(vstrKey) = 0 Then
			mcolLocation.Add(objNewMember)
		Else
			mcolLocation.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				' Errors from this assembly are re-raised with this method named as their source.
				.Source = "clsLocations.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' A string selects by key, a number by position from 1; either raises an error if nothing is
	''' found.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLocation
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLocation.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' Returns the live inner collection rather than a copy.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLocation
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLocation.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLocation.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Removing from the last item back keeps each remaining position fixed until the loop
		' reaches it.
		For lngCounter = mcolLocation.Count To 1 Step -1
			mcolLocation.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLocation = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLocation = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub


End Class
