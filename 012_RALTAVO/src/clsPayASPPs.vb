Option Strict Off
Option Explicit On

''' <summary>
''' Same pattern as the other record collections, but with no ProgId attribute.
''' </summary>
Public Class clsPayASPPs
	'-----------------------------------------------------------------------
	'Module	: clsPayASPPs
	'
	'Description	:
	'-----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayASPPs"
	Private mcolPayASPP As Collection
	
	''' <summary>
	''' The internal Collection itself, not a copy.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayASPP
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayASPP
		
		'Purpose:	Add a PayASPP to the collection
		
		On Error GoTo ErrHandler
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim objNewMember As New clsPayASPP
		
		' Unkeyed when the key is empty; a duplicate key raises an error and leaves the collection
		' unchanged.
		If Len(vstrKey) = 0 Then
			mcolPayASPP.Add(objNewMember)
		Else
			mcolPayASPP.Add(objNewMember, vstrKey)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objNewMember. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		
ExitProcess: 
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing 
		Exit Function
		
ErrHandler: 
		' Relabels the source as this class and method only for errors from this assembly; others
		' pass through with their own source.
		Err.Raise(Err.Number, IIf((Err.Source = My.Application.Info.AssemblyName), mstr_MODULE_NAME & ".Add", Err.Source), Err.Description)
		Resume ExitProcess

	End Function
	
	''' <summary>
	''' Numbers are 1-based positions and strings are keys; missing entries raise an error.
	''' </summary>
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayASPP
		Get
			'Purpose:	Return a particular PayASPP
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayASPP(vvntIndexOrKey). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolPayASPP.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayASPP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'Purpose:	Remove a PayASPP from the collection
		
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolPayASPP.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		'Purpose:	Remove all PayASPPs from the collection
		
		Dim intLoop As Integer
		
		' Counts down so removals never disturb indexes still to be visited; nothing happens when
		' empty.
		For intLoop = mcolPayASPP.Count To 1 Step -1
			mcolPayASPP.Remove(intLoop)
		Next 
		
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayASPP = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Call Clear()
		mcolPayASPP = Nothing
	End Sub
End Class
