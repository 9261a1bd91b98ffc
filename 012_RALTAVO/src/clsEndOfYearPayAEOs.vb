Option Strict Off
Option Explicit On

Imports System
Imports ADODB
Imports TALMEVIK1617DAEOY

''' <summary>
''' 1-based collection of clsEndOfYearPayAEO rows. The inner collection is made in New, so every
''' member works on an existing instance.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEndOfYearPayAEOs_NET.clsEndOfYearPayAEOs")> Public Class clsEndOfYearPayAEOs
	
	'UPGRADE_NOTE: The initialization of instance variables was moved to Class_Initialize(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEOs"
	
	'local variable to hold collection
	Private mcolEndOfYearPayAEO As Collection
	
	''' <summary>
	''' Exposes the same collection instance, not a copy. A non-clsEndOfYearPayAEO added through it
	''' makes Item fail when that entry is read.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEndOfYearPayAEO
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEndOfYearPayAEO
		Dim objNewMember As New clsEndOfYearPayAEO
		On Error GoTo ErrHandler
		
		' The key is optional, and rows added without one are reachable by index only.
		If Len(vstrKey) = 0 Then
			mcolEndOfYearPayAEO.Add(objNewMember)
		Else
			mcolEndOfYearPayAEO.Add(objNewMember, vstrKey)
		End If
		' return the object created
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
' A clashing key ends here, and the row is not stored. The error is passed on with Source renamed
' to this method only when it still held the assembly name.
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsEndOfYearPayAEOs.Add"
			'UPGRADE_NOTE: Object Add may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEndOfYearPayAEO
		Get
			' Strings are treated as keys and numbers as 1-based positions. A missing key or a bad
			' position raises an error.
			Item = mcolEndOfYearPayAEO.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEndOfYearPayAEO.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		Call mcolEndOfYearPayAEO.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'Remove all items from the collection
		Dim lngCount As Integer
		
		' Deleting from the last item down keeps the lower indexes valid through the loop.
		For lngCount = mcolEndOfYearPayAEO.Count To 1 Step -1
			Call mcolEndOfYearPayAEO.Remove(lngCount)
		Next lngCount
	End Sub
	
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Initialize_Renamed()
		mcolEndOfYearPayAEO = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolEndOfYearPayAEO = Nothing
	End Sub
End Class
