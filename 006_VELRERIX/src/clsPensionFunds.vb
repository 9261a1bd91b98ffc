' Holds clsPensionFund objects in a VB Collection. Add creates each new empty item and returns it
' for the caller to fill in. Item, Count and Remove pass straight through to the collection, and
' CollectionObj exposes the collection for For Each loops. The collection is created only in New.
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsPensionFunds_NET.clsPensionFunds")> Public Class clsPensionFunds

	Const mstr_MODULE_NAME As String = "clsPensionFunds"

	Private mcolPensionFund As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionFund
		End Get
	End Property

	''' <summary>
	''' An empty key adds the item with no key. A key already in use makes Collection.Add fail, and
	''' ErrLabel raises that error again.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionFund
		'UPGRADE_NOTE: Object mobjPensionFund may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim mobjPensionFund As clsPensionFund

		On Error GoTo ErrLabel

		mobjPensionFund = New clsPensionFund
		If Len(vstrKey) = 0 Then
			mcolPensionFund.Add(mobjPensionFund)
		Else
			mcolPensionFund.Add(mobjPensionFund, vstrKey)
		End If

		Add = mobjPensionFund

mobjPensionFund = Nothing

		Exit Function

ErrLabel:
		With VB.Err
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With

		Exit Function

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionFund
		Get
			Item = mcolPensionFund.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPensionFund.Count()
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionFund.Remove(vvntIndexOrKey)
	End Sub


	Public Sub Clear()
		Dim lngLoop As Integer

		' Removes from the highest 1-based index down, because each removal shifts the later items
		' forward; with three items it removes 3, then 2, then 1.
		For lngLoop = mcolPensionFund.Count To 1 Step -1
			mcolPensionFund.Remove(lngLoop)
		Next

	End Sub


	Private Sub Class_Initialize_Renamed()
		mcolPensionFund = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolPensionFund = Nothing
	End Sub

End Class
