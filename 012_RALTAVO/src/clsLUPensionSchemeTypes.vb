' Stores clsLUPensionSchemeType entries in a one-based VB Collection made by the constructor. Add
' creates an empty entry, adds it by position or under a string key, and returns it so the caller
' can set its fields. Item, Count and Remove act directly on that Collection, and CollectionObj
' hands out the same instance. Clear removes entries from last to first and is called once more by
' the finalizer.
Imports System.ComponentModel
Imports System.Data.SqlClient
<System.Runtime.InteropServices.ProgId("clsLUPensionSchemeTypes_NET.clsLUPensionSchemeTypes")> _
Public Class clsLUPensionSchemeTypes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeTypes"
	
	Private mcolLUPensionSchemeType As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPensionSchemeType
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPensionSchemeType
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobjLUPensionSchemeType As clsLUPensionSchemeType
		
		lobjLUPensionSchemeType = New clsLUPensionSchemeType
		If Len(vstrKey) = 0 Then
			mcolLUPensionSchemeType.Add(lobjLUPensionSchemeType)
		Else
			' A key can later be passed to Item or Remove in place of a position. Keys are
			' compared ignoring case, and reusing one raises an error.
			mcolLUPensionSchemeType.Add(lobjLUPensionSchemeType, vstrKey)
		End If
		Add = lobjLUPensionSchemeType
		
		'UPGRADE_NOTE: Object lobjLUPensionSchemeType may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjLUPensionSchemeType = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPensionSchemeTypes.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' The argument is an Object so a caller can pass either an Integer position starting at 1 or a
	''' String key.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPensionSchemeType
		Get
			Item = mcolLUPensionSchemeType.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUPensionSchemeType.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUPensionSchemeType.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngClientCounter As Integer
		
		For lngClientCounter = mcolLUPensionSchemeType.Count To 1 Step -1
			mcolLUPensionSchemeType.Remove(lngClientCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUPensionSchemeType = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUPensionSchemeType = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		' Runs on the garbage collector's finalizer thread at no fixed time, not when the last
		' reference is dropped.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
