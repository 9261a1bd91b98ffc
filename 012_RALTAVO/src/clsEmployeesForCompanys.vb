''' <summary>
''' Keeps clsEmployeesForCompany objects in a Visual Basic Collection created by the constructor.
''' Add creates, stores and returns a new empty record, and the other members read or change the
''' same collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeesForCompanys_NET.clsEmployeesForCompanys")> Public Class clsEmployeesForCompanys

	Private Const mstr_MODULE_NAME As String = "clsEmployeesForCompanys"
	Private mcolEmployee As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployee
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeesForCompany
		On Error GoTo ErrTrap

		Dim Obj As New clsEmployeesForCompany

		If Len(vstrKey) = 0 Then
			mcolEmployee.Add(Obj)
		Else
			mcolEmployee.Add(Obj, vstrKey)
		End If

		Add = Obj
		Obj = Nothing
		Exit Function

ErrTrap:
		With Err
			' Unlike the other collection classes, this compares Source to the application title,
			' ignoring case through UCase, before relabelling it with the method name, and other
			' sources are re-raised unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeesForCompanys.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeesForCompany
		Get
			Item = mcolEmployee(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployee.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployee.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer
		' Indices run from Count down to 1, so each removal leaves the lower indices unchanged.
		For lngCount = mcolEmployee.Count To 1 Step -1
			mcolEmployee.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolEmployee = New Collection

	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()

		Clear()
		mcolEmployee = Nothing

	End Sub
End Class
