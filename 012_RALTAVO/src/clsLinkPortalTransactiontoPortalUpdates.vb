Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' COM clients create this class by the ProgId given here, so changing it breaks their lookup.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsLinkPortalTransactiontoPortalUpdates")> _
Public Class clsLinkPortalTransactiontoPortalUpdates

	Private Const mstr_MODULE_NAME As String = "clsLinkPortalTransactiontoPortalUpdates"


	'local variable to hold collection
	Private mcolLinkPortalTransactiontoPortalUpdate As Collection

	''' <summary>
	''' An empty key adds the link without a key, reachable only by position. A key already present
	''' raises an error and nothing is added.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLinkPortalTransactionToPortalUpdate
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLinkPortalTransactionToPortalUpdate
		objNewMember = New clsLinkPortalTransactionToPortalUpdate

		If Len(vstrKey) = 0 Then
			mcolLinkPortalTransactiontoPortalUpdate.Add(objNewMember)
		Else
			mcolLinkPortalTransactiontoPortalUpdate.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		' Only the local reference is cleared; the returned item stays in the collection.
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			' Errors raised by this assembly are re-sourced to this method; others keep their
			' original source.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLinkPortalTransactiontoPortalUpdates.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Give a string key or a position from 1. A missing key or out-of-range position raises an
	''' error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLinkPortalTransactionToPortalUpdate
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLinkPortalTransactiontoPortalUpdate.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' The inner collection itself is returned, so changes through it change this list.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLinkPortalTransactiontoPortalUpdate
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLinkPortalTransactiontoPortalUpdate.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLinkPortalTransactiontoPortalUpdate.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Counts down so each removal leaves unvisited positions unchanged; an empty list skips
		' the loop.
		For lngCounter = mcolLinkPortalTransactiontoPortalUpdate.Count To 1 Step -1
			mcolLinkPortalTransactiontoPortalUpdate.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLinkPortalTransactiontoPortalUpdate = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLinkPortalTransactiontoPortalUpdate = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
