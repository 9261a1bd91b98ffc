Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' List of clsLUBank items, counted from 1. Keys are optional, unique and compared without regard
''' to case.
''' </summary>
<ProgId("clsLUBanks_NET.clsLUBanks")> _
Public Class clsLUBanks
	Private Const mstr_MODULE_NAME As String = "clsLuBanks"


	'local variable to hold collection
	Private mcolLuBank As Collection

	''' <summary>
	''' With no key the bank can be reached only by position. A key that is already used raises an
	''' error and nothing is added.
	''' </summary>
	Public Overloads Function Add(Optional ByVal vstrKey As String = "") As clsLUBank
		'**
		'Description: The collection class also has one - which allows you to add
		'items to it. It returns the added item just in case you want it.
		'**
		On Error GoTo AddError

		'create a new object
		Dim objNewMember As clsLUBank
		objNewMember = New clsLUBank

		If Len(vstrKey) = 0 Then
			mcolLuBank.Add(objNewMember)
		Else
			mcolLuBank.Add(objNewMember, vstrKey)
		End If

		'return the object created
		Add = objNewMember
		objNewMember = Nothing

ExitMethod:
		Exit Function

AddError:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				' Only errors sourced from this assembly get this method's name as their source.
				.Source = "clsLuBanks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' A string looks up a key and a number a position from 1; no match raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUBank
		Get
			'refer to the specified object in the collection using Key value or
			'Index position

			Item = mcolLuBank.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' Returns the live inner collection, not a copy.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			'returns
			'a collection object
			CollectionObj = mcolLuBank
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'returns the number of items in the collection as a long value
			Count = mcolLuBank.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'allows you to remove elements from the collection
		mcolLuBank.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'loopilyloopilyloop - all is killed until no more remain.
		Dim lngCounter As Integer
		' Removing from the top down keeps the lower positions valid until they are reached.
		For lngCounter = mcolLuBank.Count To 1 Step -1
			mcolLuBank.Remove(lngCounter)
		Next
	End Sub

	'This private sub is run when the class is created. When the collection is
	'createed, we create a new
	'collection object the details of which are stored in a module level variable
	Private Sub Class_Initialize_Renamed()
		mcolLuBank = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'This private sub is run when the class is being terminated. When the collection
	'has been terminated, we delete the collection object
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolLuBank = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub


End Class
