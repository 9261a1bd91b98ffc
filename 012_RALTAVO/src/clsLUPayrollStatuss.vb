''' <summary>
''' Manages a one-based VB Collection of clsLUPayrollStatus entries that the constructor creates.
''' Callers get a new blank entry from Add, already stored under an optional string key, and set its
''' fields on the returned reference. Item reads by position or key, Remove deletes one, Count gives
''' the size and CollectionObj returns the underlying Collection itself. Clear empties the list from
''' the end backward and also runs from the finalizer.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayrollStatuss_NET.clsLUPayrollStatuss")> _
Public Class clsLUPayrollStatuss
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatuss"
	
	Private mcolLUPayrollStatus As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayrollStatus
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayrollStatus
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobjLUPayrollStatus As clsLUPayrollStatus
		
		lobjLUPayrollStatus = New clsLUPayrollStatus
		If Len(vstrKey) = 0 Then
			mcolLUPayrollStatus.Add(lobjLUPayrollStatus)
		Else
			' Collection keys ignore case, so adding "a" after "A" raises a duplicate-key error,
			' which Add_Err raises again.
			mcolLUPayrollStatus.Add(lobjLUPayrollStatus, vstrKey)
		End If
		Add = lobjLUPayrollStatus
		
		'UPGRADE_NOTE: Object lobjLUPayrollStatus may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjLUPayrollStatus = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayrollStatuss.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayrollStatus
		Get
			Item = mcolLUPayrollStatus.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPayrollStatus.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUPayrollStatus.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngClientCounter As Integer
		
		' With 4 entries this removes 4, 3, 2 and 1. Counting up would fail at index 3 once only 2
		' entries were left.
		For lngClientCounter = mcolLUPayrollStatus.Count To 1 Step -1
			mcolLUPayrollStatus.Remove(lngClientCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPayrollStatus = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUPayrollStatus = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
