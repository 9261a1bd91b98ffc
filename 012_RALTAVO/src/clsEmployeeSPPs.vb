Option Strict Off
Option Explicit On

Imports System
Imports ADODB
Imports TALMEVIK1617DAEOY

''' <summary>
''' 1-based collection of clsEmployeeSPP records. New creates the underlying collection, so it is
''' ready before Add or Item is called.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSPPs_NET.clsEmployeeSPPs")> Public Class clsEmployeeSPPs
	
	'UPGRADE_NOTE: The initialization of instance variables was moved to Class_Initialize(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSPPs"
	
	'local variable to hold collection
	Private mcolEmployeeSPP As Collection
	
	''' <summary>
	''' Gives callers the same collection object, not a snapshot. Anything other than clsEmployeeSPP
	''' placed in it makes Item fail with a cast error.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeSPP
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSPP
		Dim objNewMember As New clsEmployeeSPP
		On Error GoTo ErrHandler
		
		' With no key, the record is stored unkeyed and is found only by index.
		If Len(vstrKey) = 0 Then
			mcolEmployeeSPP.Add(objNewMember)
		Else
			mcolEmployeeSPP.Add(objNewMember, vstrKey)
		End If
		' return the object created
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
' A repeated key arrives here without adding anything. The error is raised again, tagged with this
' method as Source when it still named the assembly.
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSPPs.Add"
			'UPGRADE_NOTE: Object Add may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' A string argument is treated as a key and a number as a position from 1. An unknown key or a
	''' bad position raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSPP
		Get
			Item = mcolEmployeeSPP.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployeeSPP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		Call mcolEmployeeSPP.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'Remove all items from the collection
		Dim lngCount As Integer
		
		' The loop counts down so the positions not yet removed do not shift.
		For lngCount = mcolEmployeeSPP.Count To 1 Step -1
			Call mcolEmployeeSPP.Remove(lngCount)
		Next lngCount
	End Sub
	
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeSPP = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolEmployeeSPP = Nothing
	End Sub
End Class
