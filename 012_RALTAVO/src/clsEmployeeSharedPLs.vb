Option Strict Off
Option Explicit On

Imports System
Imports ADODB
Imports TALMEVIK1617DAEOY

''' <summary>
''' Keyed wrapper over a 1-based VB Collection of clsEmployeeSharedPL items. New creates the inner
''' collection, so it exists before any member runs.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeeSharedPLs")> Public Class clsEmployeeSharedPLs
	
	'UPGRADE_NOTE: The initialization of instance variables was moved to Class_Initialize(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPLs"
	
	'local variable to hold collection
	Private mcolEmployeeSharedPL As Collection
	
	''' <summary>
	''' Returns the live inner collection, not a copy. Items added through it skip Add and need not
	''' be clsEmployeeSharedPL.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeSharedPL
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSharedPL
		Dim objNewMember As New clsEmployeeSharedPL
		On Error GoTo ErrHandler
		
		' An empty key adds the item unkeyed, so it can be reached only by its position.
		If Len(vstrKey) = 0 Then
			mcolEmployeeSharedPL.Add(objNewMember)
		Else
			mcolEmployeeSharedPL.Add(objNewMember, vstrKey)
		End If
		' return the object created
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
' A duplicate key lands here and nothing is added. The error is raised again to the caller, and
' Source is set to this method only when it still names the assembly.
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSharedPLs.Add"
			'UPGRADE_NOTE: Object Add may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSharedPL
		Get
			Item = mcolEmployeeSharedPL.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployeeSharedPL.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		Call mcolEmployeeSharedPL.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'Remove all items from the collection
		Dim lngCount As Integer
		
		' Removing from the end keeps the remaining positions stable while the loop runs.
		For lngCount = mcolEmployeeSharedPL.Count To 1 Step -1
			Call mcolEmployeeSharedPL.Remove(lngCount)
		Next lngCount
	End Sub
	
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeSharedPL = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolEmployeeSharedPL = Nothing
	End Sub
End Class
