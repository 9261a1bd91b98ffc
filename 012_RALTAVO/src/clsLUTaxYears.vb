' Wraps a one-based VB Collection of clsLUTaxYear entries set up in the constructor. Add makes a
' blank entry, stores it with or without a string key and returns it for the caller to fill in.
' Item, Count and Remove delegate to the Collection, and CollectionObj exposes it directly. Clear
' and the finalizer empty it from the end.
Imports System.ComponentModel
Imports System.Data.SqlClient

<System.Runtime.InteropServices.ProgId("clsLUTaxYears_NET.clsLUTaxYears")> _
Public Class clsLUTaxYears
	
	Private Const mstr_MODULE_NAME As String = "clsLUTaxYears"
	
	Private mcolLUTaxYear As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUTaxYear
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTaxYear
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		On Error GoTo Add_Err
		
		Dim lobj As clsLUTaxYear
		
		lobj = New clsLUTaxYear
		' Nothing and "" both have Len 0, so neither is used as a key.
		If Len(vstrKey) = 0 Then
			mcolLUTaxYear.Add(lobj)
		Else
			mcolLUTaxYear.Add(lobj, vstrKey)
		End If
		Add = lobj
		
		'UPGRADE_NOTE: Object lobj may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobj = Nothing
		
		Exit Function
		
Add_Err: 
		With Err
			' Both sides go through UCase, so the title check ignores case. A matching Source
			' becomes clsLUTaxYears.Add, and the error is raised again with its original number
			' and description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUTaxYears.Add"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTaxYear
		Get
			Item = mcolLUTaxYear.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLUTaxYear.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'UPGRADE_WARNING: Couldn't resolve default property of object vvntIndexOrKey. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mcolLUTaxYear.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' With 2 entries this removes index 2 and then index 1, so no index ever points past
		' Count.
		For lngCounter = mcolLUTaxYear.Count To 1 Step -1
			mcolLUTaxYear.Remove(lngCounter)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolLUTaxYear = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		mcolLUTaxYear = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
