Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayAEOs_NET.clsPayAEOs")> Public Class clsPayAEOs
	Private Const mstr_MODULE_NAME As String = "clsPayAEOs"

	Private mcolPayAEO As Collection

	''' <summary>
	''' Returns the live inner Collection, not a copy. Anything added or removed through it changes
	''' this object, and only clsPayAEO items can be read back through Item.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
            CollectionObj = mcolPayAEO
		End Get
	End Property

	''' <summary>
	''' A non-empty key must be unique in the collection, compared without regard to case. A repeat
	''' raises an error and the new record is not stored.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAEO
		On Error GoTo Err_Renamed

		Dim mobjPayAEO As clsPayAEO
		mobjPayAEO = New clsPayAEO

		If Len(vstrKey) = 0 Then
            mcolPayAEO.Add(mobjPayAEO)
		Else
            mcolPayAEO.Add(mobjPayAEO, vstrKey)
		End If

		'UPGRADE_NOTE: Object Add() may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Add = mobjPayAEO
		'UPGRADE_NOTE: Object mobjPayAEO may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mobjPayAEO = Nothing

		Exit Function
Err_Renamed:
		With Err
			If .Source <> My.Application.Info.AssemblyName Then .Source = My.Application.Info.AssemblyName & ".clsPayAEOs.Add"
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' A number is read as a 1-based position and a string as a key. An unknown key or out-of-range
	''' position raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAEO
		Get
            Item = CType(mcolPayAEO.Item(vvntIndexOrKey), clsPayAEO)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
            Count = mcolPayAEO.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolPayAEO.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCounter As Integer

        For lngCounter = mcolPayAEO.Count To 1 Step -1
            mcolPayAEO.Remove(lngCounter)
		Next lngCounter

	End Sub

	Private Sub Class_Initialize_Renamed()

        mcolPayAEO = New Collection

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Clear()

		'UPGRADE_NOTE: Object mcolPayAEO may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolPayAEO = Nothing

	End Sub

	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
