' Wraps a VB Collection of clsP35Detail objects that is created in the constructor. Add makes a
' blank member, stores it keyed or unkeyed and returns it for the caller to fill. Item, Count,
' Remove and Clear act on that same collection by 1-based position or string key. CollectionObj
' exposes the underlying collection directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsP35Details_NET.clsP35Details")> Public Class clsP35Details

	Private Const mstr_MODULE_NAME As String = "clsP35Details"

	'Collection to hold the clsP35Detail objects
	Private mcolP35Detail As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP35Detail
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsP35Detail

		On Error GoTo ErrorHandler
		Dim objNewMember As clsP35Detail

		objNewMember = New clsP35Detail
		' An empty or Nothing key has Len 0, so the member is added without a key.
		If Len(vstrKey) = 0 Then
			mcolP35Detail.Add(objNewMember)
		Else
			mcolP35Detail.Add(objNewMember, vstrKey)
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
			' A duplicate key or another Add failure comes here. The source is replaced with the
			' method name only when it exactly equals the assembly name, and then the error is
			' raised again.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsP35Details.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

		objError = Nothing

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP35Detail
		Get
			' With Option Strict Off, the stored Object is cast on return. An item of another type
			' put in through CollectionObj would fail that cast.
			Item = mcolP35Detail.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolP35Detail.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP35Detail.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()

		'Remove all members of the collection
		Dim lngCount As Integer

		' Removing from the end backwards means each removal leaves lower indexes in place; for
		' example, 2 members are removed at index 2, then index 1.
		For lngCount = mcolP35Detail.Count To 1 Step -1
			mcolP35Detail.Remove(lngCount)
		Next

	End Sub

	Private Sub Class_Initialize_Renamed()
		'Creates the collection when this class is created
		mcolP35Detail = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Me.Clear()

		mcolP35Detail = Nothing

	End Sub
End Class
