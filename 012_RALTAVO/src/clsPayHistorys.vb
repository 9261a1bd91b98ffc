Option Strict Off
Option Explicit On


''' <summary>
''' Keyed collection of clsPayHistory records over a VB Collection, with positions from 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayHistorys_NET.clsPayHistorys")> Public Class clsPayHistorys
	
	'-----------------------------------------------------------------------
	'Module	: clsPayHistorys
	'
	'Description	:
	'-----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayHistorys"
	Private mcolPayHistory As Collection
	
	''' <summary>
	''' Returns the live Collection; changes through it bypass Add and affect this object.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayHistory
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayHistory
		
		'Purpose:	Add a PayHistory to the collection
		
		On Error GoTo ErrHandler
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim objNewMember As New clsPayHistory
		
		' An empty key adds the record by position only; repeating an existing key raises an
		' error.
		If Len(vstrKey) = 0 Then
			mcolPayHistory.Add(objNewMember)
		Else
			mcolPayHistory.Add(objNewMember, vstrKey)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objNewMember. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		
ExitProcess: 
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing 
		Exit Function
		
ErrHandler: 
		' Keeps the error number and description; the source becomes this class and method only
		' when the error came from this assembly.
		Err.Raise(Err.Number, IIf((Err.Source = My.Application.Info.AssemblyName), mstr_MODULE_NAME & ".Add", Err.Source), Err.Description)
		Resume ExitProcess

	End Function
	
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayHistory
		Get
			'Purpose:	Return a particular PayHistory
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayHistory(vvntIndexOrKey). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolPayHistory.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayHistory.Count
		End Get
	End Property
	
	''' <summary>
	''' Later records move down one position after a removal, so any stored positions go stale.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'Purpose:	Remove a PayHistory from the collection
		
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolPayHistory.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		'Purpose:	Remove all PayHistorys from the collection
		
		Dim intLoop As Integer
		
		' Runs from Count down to 1 so each index is still valid when removed.
		For intLoop = mcolPayHistory.Count To 1 Step -1
			mcolPayHistory.Remove(intLoop)
		Next 
		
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
		mcolPayHistory = Nothing
	End Sub
End Class
