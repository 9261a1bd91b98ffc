Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayHistorys_NET.clsPayHistorys")> Public Class clsPayHistorys
	Private Const mstr_MODULE_NAME As String = "clsPayHistorys"

	Private mcolPayHistory As Collection

	''' <summary>
	''' Gives callers the underlying Collection itself. An object of another type put in through it
	''' makes Item fail its cast for that entry.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayHistory
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayHistory
        On Error GoTo Err_Renamed

		Dim mobjPayHistory As clsPayHistory
		mobjPayHistory = New clsPayHistory

		' An empty string and Nothing both give a length of 0 here, so either one stores the
		' record with no key.
		If Len(vstrKey) = 0 Then
			mcolPayHistory.Add(mobjPayHistory)
		Else
			mcolPayHistory.Add(mobjPayHistory, vstrKey)
		End If

		'UPGRADE_NOTE: Object Add() may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Add = mobjPayHistory
		'UPGRADE_NOTE: Object mobjPayHistory may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mobjPayHistory = Nothing

		Exit Function
Err_Renamed:
		With Err
			If .Source <> My.Application.Info.AssemblyName Then .Source = My.Application.Info.AssemblyName & ".clsPayHistorys.Add"
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayHistory
		Get
			Item = CType(mcolPayHistory.Item(vvntIndexOrKey), clsPayHistory)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayHistory.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayHistory.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCounter As Integer

		' Works backwards from Count so each Remove takes the current last item. On an empty
		' collection the loop does not run.
		For lngCounter = mcolPayHistory.Count To 1 Step -1
			mcolPayHistory.Remove(lngCounter)
		Next lngCounter

	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolPayHistory = New Collection

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Clear()

		'UPGRADE_NOTE: Object mcolPayHistory may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolPayHistory = Nothing

	End Sub

	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
