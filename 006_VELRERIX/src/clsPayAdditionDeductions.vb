' Wraps a Microsoft.VisualBasic Collection of clsPayAdditionDeduction objects. New builds the
' empty collection. Add creates a fresh item, stores it and returns it for the caller to fill in.
' Item, Count and Remove pass straight through to the collection, and Clear empties it. Positions
' are 1-based and keys are optional strings.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayAdditionDeductions_NET.clsPayAdditionDeductions")> _
Public Class clsPayAdditionDeductions
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeductions"

	Private mcolPayAdditionDeduction As Collection

	''' <summary>
	''' Returns the inner Collection object itself, so anything added or removed through it changes
	''' this wrapper's contents too.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAdditionDeduction
		End Get
	End Property

	''' <summary>
	''' An empty key stores the item without a key. A duplicate key makes Collection.Add fail, and
	''' the handler below re-raises that error with Source tagged with this assembly and method
	''' name.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAdditionDeduction
		On Error GoTo Err_Renamed

		Dim mobjPayAdditionDeduction As clsPayAdditionDeduction
		mobjPayAdditionDeduction = New clsPayAdditionDeduction

		If Len(vstrKey) = 0 Then
			mcolPayAdditionDeduction.Add(mobjPayAdditionDeduction)
		Else
			mcolPayAdditionDeduction.Add(mobjPayAdditionDeduction, vstrKey)
		End If

		'UPGRADE_NOTE: Object Add() may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Add = mobjPayAdditionDeduction
		'UPGRADE_NOTE: Object mobjPayAdditionDeduction may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mobjPayAdditionDeduction = Nothing

		Exit Function
Err_Renamed:
		With Err
			If .Source <> My.Application.Info.AssemblyName Then .Source = My.Application.Info.AssemblyName & ".clsPayAdditionDeductions.Add"
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAdditionDeduction
		Get
			Item = CType(mcolPayAdditionDeduction.Item(vvntIndexOrKey), clsPayAdditionDeduction)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayAdditionDeduction.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayAdditionDeduction.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCounter As Integer

		' Removes items from the end. With 3 items it removes positions 3, 2 and then 1. Counting
		' upward would fail on the third step, because only one item would be left and it would
		' sit at position 1. With 0 items the loop does not run.
		For lngCounter = mcolPayAdditionDeduction.Count To 1 Step -1
			mcolPayAdditionDeduction.Remove(lngCounter)
		Next lngCounter

	End Sub

	Private Sub Class_Initialize_Renamed()

		mcolPayAdditionDeduction = New Collection

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()

		Call Clear()

		'UPGRADE_NOTE: Object mcolPayAdditionDeduction may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolPayAdditionDeduction = Nothing

	End Sub

	''' <summary>
	''' Runs on the garbage collector's finalizer at an unpredictable time, clearing the collection
	''' and then dropping the reference to it.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
