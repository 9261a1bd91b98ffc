''' <summary>
''' Collects clsLUPaymentMethod entries in a one-based VB Collection created in the constructor, so
''' Add, Item, Count, Remove and Clear can rely on it being set. Add builds a blank entry, stores it
''' by position or under a string key and returns it for the caller to populate. CollectionObj
''' exposes the same Collection, so changes made through it show up in Count and Item. The finalizer
''' runs Clear before the object is reclaimed.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPaymentMethods_NET.clsLUPaymentMethods")> _
Public Class clsLUPaymentMethods
	
	Private Const mstr_MODULE_NAME As String = "clsLUPaymentMethods"
	
	Private mcolLUPaymentMethod As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPaymentMethod
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPaymentMethod
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobjLUPaymentMethod As clsLUPaymentMethod
		
		lobjLUPaymentMethod = New clsLUPaymentMethod
		' Len treats Nothing and an empty string alike, so neither becomes a key.
		If Len(vstrKey) = 0 Then
			mcolLUPaymentMethod.Add(lobjLUPaymentMethod)
		Else
			mcolLUPaymentMethod.Add(lobjLUPaymentMethod, vstrKey)
		End If
		Add = lobjLUPaymentMethod
		
		'UPGRADE_NOTE: Object lobjLUPaymentMethod may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjLUPaymentMethod = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			' Only errors whose Source matches the application title, ignoring case, get this
			' method's name. The rest keep their source, and all are raised again with their
			' number and description unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPaymentMethods.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPaymentMethod
		Get
			Item = mcolLUPaymentMethod.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPaymentMethod.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUPaymentMethod.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngClientCounter As Integer
		
		For lngClientCounter = mcolLUPaymentMethod.Count To 1 Step -1
			mcolLUPaymentMethod.Remove(lngClientCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPaymentMethod = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUPaymentMethod = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
