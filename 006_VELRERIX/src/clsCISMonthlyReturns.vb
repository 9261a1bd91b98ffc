' Keeps clsCISMonthlyReturn objects in a Collection made in the constructor. Add creates a blank
' member, stores it with or without a key and returns that same reference, so the caller sets the
' flags afterwards. Item and Remove accept either a 1-based position or a key. Clear walks
' backward to empty the Collection, and Finalize calls Clear before it drops the reference.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsCISMonthlyReturns_NET.clsCISMonthlyReturns")> Public Class clsCISMonthlyReturns
	
	Private mcolCISMonthlyReturn As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsCISMonthlyReturns"
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCISMonthlyReturn
		End Get
	End Property
	
	''' <summary>
	''' A key is used only when it is non-empty; if the key is already taken, Collection.Add raises
	''' and the error reaches the caller through ErrHandler.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCISMonthlyReturn
		
		On Error GoTo ErrHandler
		
		'NEW OBJECT
		Dim pobjNewMember As New clsCISMonthlyReturn
		
		'SET PROPERTY DEFAULTS
		'New Member does not have defaults at this level
		
		'USER SUPPLIED KEY
		If Len(vstrKey) = 0 Then
			mcolCISMonthlyReturn.Add(pobjNewMember)
		Else
			mcolCISMonthlyReturn.Add(pobjNewMember, vstrKey)
		End If
		
		'RETURN CREATED OBJECT
		Add = pobjNewMember
		
		'UPGRADE_NOTE: Object pobjNewMember may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjNewMember = Nothing
		
		Exit Function
		
ErrHandler: 
		
		' Only a Source equal to the assembly name is replaced with "clsCISMonthlyReturns.Add";
		' any other Source is passed on unchanged.
		Dim lerr As ErrObject : lerr = Err
		With lerr
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsCISMonthlyReturns.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		lerr = Nothing
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCISMonthlyReturn
		Get
			Item = mcolCISMonthlyReturn.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolCISMonthlyReturn.Count
		End Get
	End Property
	
	''' <summary>
	''' An unknown key or an out-of-range position raises from the Collection.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolCISMonthlyReturn.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim p As Integer
		
		' For example, with 2 members it removes position 2 and then position 1; with 0 members
		' the loop does not run.
		For p = mcolCISMonthlyReturn.Count To 1 Step -1
			mcolCISMonthlyReturn.Remove(p)
		Next p
		
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolCISMonthlyReturn = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		' * OBJECT CLEAN UP
		Clear()
		
		mcolCISMonthlyReturn = Nothing
		
	End Sub
	''' <summary>
	''' Runs Class_Terminate_Renamed, which empties the Collection and clears the field, before the
	''' base finalizer runs.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
