' Keeps clsLUSender entries in a one-based VB Collection created by the constructor. Add returns a
' new blank entry already stored by position or under a string key. Item, Count and Remove work on
' that Collection, and CollectionObj returns it unchanged. Clear walks from the last index to the
' first, and the finalizer runs it too.
Imports System.ComponentModel
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsLUSenders_NET.clsLUSenders")> _
Public Class clsLUSenders
	
	Private Const mstr_MODULE_NAME As String = "clsLUSenders"
	
	Private mcolLUSender As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUSender
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUSender
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobj As clsLUSender
		
		lobj = New clsLUSender
		If Len(vstrKey) = 0 Then
			mcolLUSender.Add(lobj)
		Else
			mcolLUSender.Add(lobj, vstrKey)
		End If
		Add = lobj
		
		'UPGRADE_NOTE: Object lobj may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobj = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			' This compares Source to the assembly name with case counting, so only an exact match
			' is renamed to this method before the error is raised again.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUSenders.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Item(1) is the first entry still held and Item("x") is the one keyed "x". Either raises an
	''' error if no such entry exists.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUSender
		Get
			Item = mcolLUSender.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUSender.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUSender.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		For lngCounter = mcolLUSender.Count To 1 Step -1
			mcolLUSender.Remove(lngCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUSender = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUSender = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
