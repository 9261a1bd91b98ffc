' Wraps a VB Collection of clsLUVPDBName objects that is created in the constructor and reached
' through Add, Item, Count, Remove and Clear. Add creates each member, optionally keys it and
' returns it so the caller can fill its properties. CollectionObj returns the same collection
' instance, so edits made through it affect this wrapper.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Constants
<System.Runtime.InteropServices.ProgId("clsLUVPDBNames_NET.clsLUVPDBNames")> Public Class clsLUVPDBNames
	Private Const mstr_MODULE_NAME As String = "clsLUVPDBNames"

	'Collection to hold the clsLUVPDBName objects
	Private mcolLUVPDBName As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUVPDBName
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUVPDBName

		On Error GoTo ErrorHandler
		Dim objNewMember As clsLUVPDBName

		objNewMember = New clsLUVPDBName
		' An empty or Nothing key has Len 0 and gives an unkeyed member. A key already in use
		' makes Collection.Add fail, and the handler below takes over.
		If Len(vstrKey) = 0 Then
			mcolLUVPDBName.Add(objNewMember)
		Else
			mcolLUVPDBName.Add(objNewMember, vstrKey)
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
			' The source is compared with the assembly name exactly and case-sensitively, unlike
			' clsLUTitles, which compares with the application title ignoring case.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUVPDBNames.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

		objError = Nothing

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUVPDBName
		Get
			' Positions are 1-based; an unknown key or an out-of-range index raises an error from
			' the Collection.
			Item = mcolLUVPDBName.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUVPDBName.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUVPDBName.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()

		'Remove all members of the collection
		Dim lngCount As Integer

		' With 3 members the loop removes index 3, then 2, then 1. Counting up instead would reach
		' indexes that removal has already shifted away.
		For lngCount = mcolLUVPDBName.Count To 1 Step -1
			mcolLUVPDBName.Remove(lngCount)
		Next

	End Sub

	Private Sub Class_Initialize_Renamed()
		'Creates the collection when this class is created
		mcolLUVPDBName = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Me.Clear()

		mcolLUVPDBName = Nothing

	End Sub
End Class
