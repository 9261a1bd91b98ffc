' Wraps a VB Collection of clsP38ACorrelationID objects that is created in the constructor. Add
' creates each member, optionally keys it and returns it to be filled. Item, Count, Remove and
' Clear then operate by 1-based position or string key. CollectionObj returns the same internal
' collection, so adding through it bypasses Add and its error handling.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsP38ACorrelationIDs_NET.clsP38ACorrelationIDs")> Public Class clsP38ACorrelationIDs

	Private Const mstr_MODULE_NAME As String = "clsP38ACorrelationIDs"

	'Collection to hold the clsP38ACorrelationID objects
	Private mcolP38ACorrelationID As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP38ACorrelationID
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsP38ACorrelationID

		On Error GoTo ErrorHandler
		Dim objNewMember As clsP38ACorrelationID

		objNewMember = New clsP38ACorrelationID
		' A key of Len 0, whether empty or Nothing, adds the member without a key.
		If Len(vstrKey) = 0 Then
			mcolP38ACorrelationID.Add(objNewMember)
		Else
			mcolP38ACorrelationID.Add(objNewMember, vstrKey)
		End If

		'Return a reference for immediate use
		Add = objNewMember

		'Empty the memory
		objNewMember = Nothing

		Exit Function

ErrorHandler:
		Dim objError As ErrObject

		objError = Err

		With objError
			' Errors from Add, such as a repeated key, are raised again with the same number and
			' description. The source is renamed to the method only when it equals the assembly
			' name exactly.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsP38ACorrelationIDs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

		objError = Nothing

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP38ACorrelationID
		Get
			' An Integer index is a 1-based position and a String is a key; an unknown key or an
			' out-of-range index raises an error.
			Item = mcolP38ACorrelationID.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolP38ACorrelationID.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP38ACorrelationID.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()

		'Remove all members of the collection
		Dim lngCount As Integer

		' Removal runs from the last index down so that the remaining indexes stay valid, and a
		' Count of 0 skips the loop.
		For lngCount = mcolP38ACorrelationID.Count To 1 Step -1
			mcolP38ACorrelationID.Remove(lngCount)
		Next

	End Sub

	Private Sub Class_Initialize_Renamed()
		'Creates the collection when this class is created
		mcolP38ACorrelationID = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Me.Clear()

		' After this, the collection reference is Nothing, so any later member call would fail.
		mcolP38ACorrelationID = Nothing

	End Sub
End Class
