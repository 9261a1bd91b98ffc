Option Strict Off
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsPayAEOs_NET.clsPayAEOs")> Public Class clsPayAEOs
	
	'-----------------------------------------------------------------------
	'Module	: clsPayAEOs
	'
	'Description	:
	'-----------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "clsPayAEOs"
	Private mcolPayAEO As Collection
	
	''' <summary>
	''' Hands out the internal Collection itself; edits through it are edits to this object.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAEO
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAEO
		
		'Purpose:	Add a PayAEO to the collection
		
		On Error GoTo ErrHandler
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim objNewMember As New clsPayAEO
		
		' A zero-length key means no key, so the record is then found only by 1-based position. A
		' key already present raises an error.
		If Len(vstrKey) = 0 Then
			mcolPayAEO.Add(objNewMember)
		Else
			mcolPayAEO.Add(objNewMember, vstrKey)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objNewMember. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		
ExitProcess: 
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing 
		Exit Function
		
ErrHandler: 
		' Errors raised here keep their number and description; the source names this class only
		' when it was this assembly.
		Err.Raise(Err.Number, IIf((Err.Source = My.Application.Info.AssemblyName), mstr_MODULE_NAME & ".Add", Err.Source), Err.Description)
		Resume ExitProcess
		
	End Function
	
	''' <summary>
	''' Accepts a 1-based position or a key; either, if not present, raises an error rather than
	''' returning Nothing.
	''' </summary>
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAEO
		Get
			'Purpose:	Return a particular PayAEO
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayAEO(vvntIndexOrKey). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolPayAEO.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayAEO.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'Purpose:	Remove a PayAEO from the collection
		
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolPayAEO.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		'Purpose:	Remove all PayAEOs from the collection
		
		Dim intLoop As Integer
		
		' Backward removal; a forward loop would shift items and run past Count.
		For intLoop = mcolPayAEO.Count To 1 Step -1
			mcolPayAEO.Remove(intLoop)
		Next 
		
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
		mcolPayAEO = Nothing
	End Sub
End Class
