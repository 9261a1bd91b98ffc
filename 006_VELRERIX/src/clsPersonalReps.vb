' Holds clsPersonalRep objects in a VB Collection. Add creates each new item, stores it with an
' optional key and returns it. Item, Count, Remove and Clear work on the collection created in
' New, and CollectionObj exposes it for enumeration.
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsPersonalReps_NET.clsPersonalReps")> Public Class clsPersonalReps

	Const mstr_MODULE_NAME As String = "clsPersonalReps"

	Private mcolPersonalRep As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPersonalRep
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsPersonalRep
		'UPGRADE_NOTE: Object mobjPersonalRep may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim mobjPersonalRep As clsPersonalRep

		On Error GoTo ErrLabel

		mobjPersonalRep = New clsPersonalRep
		If Len(vstrKey) = 0 Then
			mcolPersonalRep.Add(mobjPersonalRep)
		Else
			mcolPersonalRep.Add(mobjPersonalRep, vstrKey)
		End If

		Add = mobjPersonalRep

mobjPersonalRep = Nothing

		Exit Function

ErrLabel:
		With VB.Err
			' Only an error whose source equals this assembly's name gets its source changed to
			' this class's Add, and the comparison is case-sensitive. The error is raised again in
			' either case.
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".Add"
			.Raise(.Number, .Source, .Description)
		End With

		Exit Function

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPersonalRep
		Get
			Item = mcolPersonalRep.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPersonalRep.Count()
		End Get
	End Property

	''' <summary>
	''' Accepts a 1-based position or a key; one that is not present raises from the collection.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPersonalRep.Remove(vvntIndexOrKey)
	End Sub


	Public Sub Clear()
		Dim lngLoop As Integer

		For lngLoop = mcolPersonalRep.Count To 1 Step -1
			mcolPersonalRep.Remove(lngLoop)
		Next

	End Sub


	Private Sub Class_Initialize_Renamed()
		mcolPersonalRep = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolPersonalRep = Nothing
	End Sub

End Class
