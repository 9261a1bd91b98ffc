' Keeps clsLUNICode entries in a one-based VB Collection that the constructor creates. Add makes a
' blank entry, files it with or without a string key and returns it for the caller to fill in.
' Item, Count and Remove pass straight to that Collection, and CollectionObj hands out the same
' instance. Clear empties it, and the finalizer calls Clear again when the object is collected.
Imports System.ComponentModel
Imports System.Data.SqlClient

<System.Runtime.InteropServices.ProgId("clsLUNICodes_NET.clsLUNICodes")> _
Public Class clsLUNICodes
	
	Private Const mstr_MODULE_NAME As String = "clsLUNICodes"
	
	Private mcolLUNICode As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUNICode
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUNICode
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobj As clsLUNICode
		
		lobj = New clsLUNICode
		' An empty or Nothing key adds the entry by position only. A key already in use, compared
		' ignoring case, makes Collection.Add raise an error that goes to Add_Err.
		If Len(vstrKey) = 0 Then
			mcolLUNICode.Add(lobj)
		Else
			mcolLUNICode.Add(lobj, vstrKey)
		End If
		Add = lobj
		
		'UPGRADE_NOTE: Object lobj may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobj = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUNICodes.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUNICode
		Get
			Item = mcolLUNICode.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUNICode.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUNICode.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' Counting down keeps every index valid: with 3 entries it removes 3, then 2, then 1.
		For lngCounter = mcolLUNICode.Count To 1 Step -1
			mcolLUNICode.Remove(lngCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUNICode = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUNICode = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
