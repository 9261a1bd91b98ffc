' Holds clsPeriodMonth objects in a VB Collection. Add builds each new item and returns it for
' filling, and Item, Count, Remove and CollectionObj work on the collection directly. New must run
' first, since it creates the collection.
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsPeriodMonths_NET.clsPeriodMonths")> Public Class clsPeriodMonths

	Const mstr_MODULE_NAME As String = "clsPeriodMonths"

	Private mcolPeriodMonth As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPeriodMonth
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsPeriodMonth
		'UPGRADE_NOTE: Object mobjPeriodMonth may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim mobjPeriodMonth As clsPeriodMonth

		On Error GoTo ErrLabel

		mobjPeriodMonth = New clsPeriodMonth
		If Len(vstrKey) = 0 Then
			mcolPeriodMonth.Add(mobjPeriodMonth)
		Else
			mcolPeriodMonth.Add(mobjPeriodMonth, vstrKey)
		End If

		Add = mobjPeriodMonth

mobjPeriodMonth = Nothing

		Exit Function

ErrLabel:
		With VB.Err
			' The comparison ignores case and uses the application title. Only errors whose source
			' matches it are renamed to this class's Add, and the number and description pass
			' through unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With

		Exit Function

	End Function

	''' <summary>
	''' The argument can be a 1-based position or a string key; one that is not present raises from
	''' the collection.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPeriodMonth
		Get
			Item = mcolPeriodMonth.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPeriodMonth.Count()
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPeriodMonth.Remove(vvntIndexOrKey)
	End Sub


	Public Sub Clear()
		Dim lngLoop As Integer

		For lngLoop = mcolPeriodMonth.Count To 1 Step -1
			mcolPeriodMonth.Remove(lngLoop)
		Next

	End Sub


	Private Sub Class_Initialize_Renamed()
		mcolPeriodMonth = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolPeriodMonth = Nothing
	End Sub

End Class
