''' <summary>
''' Keeps clsEmployeeSAP objects in a Visual Basic Collection built by the constructor, so every
''' member can rely on it existing. Add creates, stores and returns a new empty record, Item takes a
''' 1-based position or a string key, and CollectionObj returns the inner collection itself.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSAPs_NET.clsEmployeeSAPs")> Public Class clsEmployeeSAPs

	Private Const mstr_MODULE_NAME As String = "clsEmployeeSAPs"
	Private mcolEmployeeSAP As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeSAP
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSAP
		On Error GoTo ErrTrap

		Dim Obj As New clsEmployeeSAP

		If Len(vstrKey) = 0 Then
			mcolEmployeeSAP.Add(Obj)
		Else
			mcolEmployeeSAP.Add(Obj, vstrKey)
		End If

		Add = Obj
		Obj = Nothing
		Exit Function

ErrTrap:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsEmployeeSAPs.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSAP
		Get
			Item = mcolEmployeeSAP(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployeeSAP.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeeSAP.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer
		' Removing from the end keeps each index valid: with 3 items it removes 3, then 2, then 1,
		' and an empty collection skips the loop entirely.
		For lngCount = mcolEmployeeSAP.Count To 1 Step -1
			mcolEmployeeSAP.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolEmployeeSAP = New Collection

	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()

		Clear()
		mcolEmployeeSAP = Nothing

	End Sub
End Class
