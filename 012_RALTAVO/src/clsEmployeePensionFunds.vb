''' <summary>
''' Wraps a Visual Basic Collection of clsEmployeePensionFund objects that the constructor creates.
''' Add makes a new empty record, stores it and returns it to be filled. Item, Count, Remove and
''' Clear act on the same collection, which CollectionObj also returns directly, so changes made
''' through it show here too.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeePensionFunds")> Public Class clsEmployeePensionFunds

	Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFunds"
	Private mcolEmployeePensionFund As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeePensionFund
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePensionFund
		On Error GoTo ErrTrap

		Dim Obj As New clsEmployeePensionFund

		' Len counts Nothing as 0, so an empty or missing key stores the item unkeyed, and it can
		' then be reached only by position.
		If Len(vstrKey) = 0 Then
			mcolEmployeePensionFund.Add(Obj)
		Else
			mcolEmployeePensionFund.Add(Obj, vstrKey)
		End If

		Add = Obj
		Obj = Nothing
		Exit Function

ErrTrap:
		With Err
			' Errors whose Source is this assembly's name are relabelled with the method name
			' before being raised again, while other sources pass through unchanged.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsEmployeePensionFunds.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePensionFund
		Get
			Item = mcolEmployeePensionFund(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployeePensionFund.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeePensionFund.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer
		For lngCount = mcolEmployeePensionFund.Count To 1 Step -1
			mcolEmployeePensionFund.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolEmployeePensionFund = New Collection

	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	Private Sub Class_Terminate_Renamed()

		Clear()
		mcolEmployeePensionFund = Nothing

	End Sub
End Class
