Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayHolidays_NET.clsPayHolidays")> Public Class clsPayHolidays
	Private Const mstr_MODULE_NAME As String = "clsPayHolidays"

	Private mcolPayHoliday As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayHoliday
		End Get
	End Property

	''' <summary>
	''' Each call builds a new record even when a key is given. A duplicate key raises an error
	''' after the record is built, and that record is then dropped.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayHoliday
		On Error GoTo Err_Renamed

		Dim mobjPayHoliday As clsPayHoliday
		mobjPayHoliday = New clsPayHoliday

		If Len(vstrKey) = 0 Then
			mcolPayHoliday.Add(mobjPayHoliday)
		Else
			mcolPayHoliday.Add(mobjPayHoliday, vstrKey)
		End If

		'UPGRADE_NOTE: Object Add() may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Add = mobjPayHoliday
		'UPGRADE_NOTE: Object mobjPayHoliday may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mobjPayHoliday = Nothing

		Exit Function
Err_Renamed:
		With Err
			If .Source <> My.Application.Info.AssemblyName Then .Source = My.Application.Info.AssemblyName & ".clsPayHolidays.Add"
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' A string key is matched without regard to case, so "A" and "a" name the same entry. A number
	''' is taken as a position starting at 1.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayHoliday
		Get
			Item = CType(mcolPayHoliday.Item(vvntIndexOrKey), clsPayHoliday)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayHoliday.Count
		End Get
	End Property

	''' <summary>
	''' After a removal by position, every later item moves up one place. Positions held by callers
	''' then no longer point to the same record.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayHoliday.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCounter As Integer

		For lngCounter = mcolPayHoliday.Count To 1 Step -1
			mcolPayHoliday.Remove(lngCounter)
		Next lngCounter

	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolPayHoliday = New Collection

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Clear()

		'UPGRADE_NOTE: Object mcolPayHoliday may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolPayHoliday = Nothing

	End Sub

	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
