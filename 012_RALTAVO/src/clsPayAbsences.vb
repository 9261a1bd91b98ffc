Option Strict Off
Option Explicit On


''' <summary>
''' Keyed collection of clsPayAbsence records over a VB Collection whose positions start at 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAbsences_NET.clsPayAbsences")> Public Class clsPayAbsences
	
	'-----------------------------------------------------------------------
	'Module	: clsPayAbsences
	'
	'Description	:
	'-----------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "clsPayAbsences"
	Private mcolPayAbsence As Collection
	
	''' <summary>
	''' The live collection, not a copy; changes made through it affect this object directly.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAbsence
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAbsence
		
		'Purpose:	Add a PayAbsence to the collection
		
		On Error GoTo ErrHandler
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim objNewMember As New clsPayAbsence
		
		' With no key the record is reachable only by its 1-based position; a key already in use
		' makes the Collection raise an error and nothing is added.
		If Len(vstrKey) = 0 Then
			mcolPayAbsence.Add(objNewMember)
		Else
			mcolPayAbsence.Add(objNewMember, vstrKey)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objNewMember. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		
ExitProcess: 
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing 
		Exit Function
		
ErrHandler: 
		' Only errors whose source is this assembly are relabelled with this class and method;
		' number and description pass through.
		Err.Raise(Err.Number, IIf((Err.Source = My.Application.Info.AssemblyName), mstr_MODULE_NAME & ".Add", Err.Source), Err.Description)
		Resume ExitProcess
		
	End Function
	
	''' <summary>
	''' A number is a 1-based position and a string a key; an unknown key or position raises an
	''' error.
	''' </summary>
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAbsence
		Get
			'Purpose:	Return a particular PayAbsence
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayAbsence(vvntIndexOrKey). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolPayAbsence.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayAbsence.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'Purpose:	Remove a PayAbsence from the collection
		
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolPayAbsence.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		'Purpose:	Remove all PayAbsences from the collection
		
		Dim intLoop As Integer
		
		' Removing from the last position down keeps lower positions valid; an empty collection
		' skips the loop.
		For intLoop = mcolPayAbsence.Count To 1 Step -1
			mcolPayAbsence.Remove(intLoop)
		Next 
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayAbsence = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolPayAbsence = Nothing
	End Sub
End Class
