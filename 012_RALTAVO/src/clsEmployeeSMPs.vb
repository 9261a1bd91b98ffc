Option Strict Off
Option Explicit On

Imports System
Imports ADODB
Imports TALMEVIK1617DAEOY

''' <summary>
''' Collection of clsEmployeeSMP records, with positions starting at 1. New builds the inner
''' collection before any member can be used.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSMPs_NET.clsEmployeeSMPs")> Public Class clsEmployeeSMPs
	
	'UPGRADE_NOTE: The initialization of instance variables was moved to Class_Initialize(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSMPs"
	
	'local variable to hold collection
	Private mcolEmployeeSMP As Collection
	
	''' <summary>
	''' Hands out the inner collection itself, so changes made through it show here. Item fails on
	''' any entry that is not a clsEmployeeSMP.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeSMP
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSMP
		Dim objNewMember As New clsEmployeeSMP
		On Error GoTo ErrHandler
		
		' A record added without a key can only be found by its position.
		If Len(vstrKey) = 0 Then
			mcolEmployeeSMP.Add(objNewMember)
		Else
			mcolEmployeeSMP.Add(objNewMember, vstrKey)
		End If
		' return the object created
		Add = objNewMember
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing
		
		Exit Function
' Reached when the key already exists, and the record is not stored. The error goes back to the
' caller, with Source set to this method if it still named the assembly.
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSMPs.Add"
			'UPGRADE_NOTE: Object Add may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' A string is looked up as a key and a number as a 1-based position. A missing key or an
	''' out-of-range position raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSMP
		Get
			Item = mcolEmployeeSMP.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolEmployeeSMP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		Call mcolEmployeeSMP.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		'Remove all items from the collection
		Dim lngCount As Integer
		
		' The loop runs backwards so each removal leaves lower positions untouched.
		For lngCount = mcolEmployeeSMP.Count To 1 Step -1
			Call mcolEmployeeSMP.Remove(lngCount)
		Next lngCount
	End Sub
	
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeSMP = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolEmployeeSMP = Nothing
	End Sub
End Class
