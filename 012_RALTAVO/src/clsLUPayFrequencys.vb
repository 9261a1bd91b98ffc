''' <summary>
''' Wraps a one-based VB Collection of clsLUPayFrequency entries built by the constructor. Add
''' creates an empty entry, files it under an optional string key and returns it so the caller sets
''' its fields afterward. Item finds an entry by position or key, Remove drops one and Count reports
''' the size. Clear, also run from the finalizer, removes entries from the last position back to the
''' first.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayFrequencys_NET.clsLUPayFrequencys")> _
Public Class clsLUPayFrequencys
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayFrequencys"
	
	Private mcolLUPayFrequency As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayFrequency
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayFrequency
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobjLUPayFrequency As clsLUPayFrequency
		
		lobjLUPayFrequency = New clsLUPayFrequency
		If Len(vstrKey) = 0 Then
			mcolLUPayFrequency.Add(lobjLUPayFrequency)
		Else
			mcolLUPayFrequency.Add(lobjLUPayFrequency, vstrKey)
		End If
		Add = lobjLUPayFrequency
		
		'UPGRADE_NOTE: Object lobjLUPayFrequency may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjLUPayFrequency = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayFrequencys.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' An Integer such as 2 picks the entry now at position 2, and a String picks by key. A
	''' position past Count or an unknown key raises an error from the Collection.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayFrequency
		Get
			Item = mcolLUPayFrequency.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPayFrequency.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUPayFrequency.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngClientCounter As Integer
		
		For lngClientCounter = mcolLUPayFrequency.Count To 1 Step -1
			mcolLUPayFrequency.Remove(lngClientCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPayFrequency = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUPayFrequency = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
