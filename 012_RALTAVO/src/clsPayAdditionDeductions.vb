Option Strict Off
Option Explicit On


''' <summary>
''' Keyed set of clsPayAdditionDeduction records over a VB Collection; positions start at 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAdditionDeductions_NET.clsPayAdditionDeductions")> Public Class clsPayAdditionDeductions
	
	'-----------------------------------------------------------------------
	'Module	: clsPayAdditionDeductions
	'
	'Description	:
	'-----------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeductions"
	Private mcolPayAdditionDeduction As Collection
	
	''' <summary>
	''' Returns the same Collection instance, so callers can change the contents without going
	''' through Add.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAdditionDeduction
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAdditionDeduction
		
		'Purpose:	Add a PayAdditionDeduction to the collection
		
		On Error GoTo ErrHandler
		
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim objNewMember As New clsPayAdditionDeduction
		
		' An empty or omitted key adds the record without a key; keys must be unique, and a repeat
		' raises an error from the Collection.
		If Len(vstrKey) = 0 Then
			mcolPayAdditionDeduction.Add(objNewMember)
		Else
			mcolPayAdditionDeduction.Add(objNewMember, vstrKey)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objNewMember. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Add = objNewMember
		
ExitProcess: 
		'UPGRADE_NOTE: Object objNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objNewMember = Nothing 
		Exit Function
		
ErrHandler: 
		' The source becomes this class and method only when the error began in this assembly, so
		' outside sources stay visible.
		Err.Raise(Err.Number, IIf((Err.Source = My.Application.Info.AssemblyName), mstr_MODULE_NAME & ".Add", Err.Source), Err.Description)
		Resume ExitProcess
		
	End Function
	
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAdditionDeduction
		Get
			'Purpose:	Return a particular PayAdditionDeduction
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayAdditionDeduction(vvntIndexOrKey). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = mcolPayAdditionDeduction.Item(vvntIndexOrKey)
			
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolPayAdditionDeduction.Count
		End Get
	End Property
	
	''' <summary>
	''' Removing by position moves every later record down by one.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'Purpose:	Remove a PayAdditionDeduction from the collection
		
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolPayAdditionDeduction.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		'Purpose:	Remove all PayAdditionDeductions from the collection
		
		Dim intLoop As Integer
		
		For intLoop = mcolPayAdditionDeduction.Count To 1 Step -1
			' Works backwards so each removal leaves the next index in range.
			mcolPayAdditionDeduction.Remove(intLoop)
		Next 
		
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
		mcolPayAdditionDeduction = Nothing
	End Sub
End Class
