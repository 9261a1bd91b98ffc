' Wraps a VB Collection of clsLUTitle objects, created in the constructor. Add builds each new
' member, stores it with or without a string key and returns it for filling. Item, Count, Remove
' and Clear then work on that same collection by 1-based position or by key. CollectionObj hands
' out the collection object itself, so changes made through it show up here too.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsLUTitles_NET.clsLUTitles")> Public Class clsLUTitles

	Private Const mstr_MODULE_NAME As String = "clsLUTitles"

	'Collection to hold the clsLUTitle objects
	Private mcolLUTitle As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUTitle
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTitle

		On Error GoTo ErrorHandler
		Dim objNewMember As clsLUTitle

		objNewMember = New clsLUTitle
		' Len of an empty or Nothing key is 0, so either way the member is added unkeyed and can
		' only be reached by position.
		If Len(vstrKey) = 0 Then
			mcolLUTitle.Add(objNewMember)
		Else
			mcolLUTitle.Add(objNewMember, vstrKey)
		End If

		'Return a reference for immediate use
		Add = objNewMember

		'Empty the memory
		objNewMember = Nothing

		Exit Function

' Add failures, such as a duplicate key, land here. If the source matches the application title,
' ignoring case, it becomes the method name before the error is raised again with the same number
' and description.
ErrorHandler:
		Dim objError As ErrObject

		objError = Err

		With objError
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUTitles.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

		objError = Nothing

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTitle
		Get
			Item = mcolLUTitle.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUTitle.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUTitle.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()

		'Remove all members of the collection
		Dim lngCount As Integer

		' Counting down keeps each index valid as later items shift on removal, and an empty
		' collection skips the loop.
		For lngCount = mcolLUTitle.Count To 1 Step -1
			mcolLUTitle.Remove(lngCount)
		Next

	End Sub

	Private Sub Class_Initialize_Renamed()
		'Creates the collection when this class is created
		mcolLUTitle = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Me.Clear()

		mcolLUTitle = Nothing

	End Sub
End Class
