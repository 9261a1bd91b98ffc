' Keeps an ordered, optionally keyed list of clsTempTaxCodeUplift records in a
' Microsoft.VisualBasic.Collection created in the constructor. Callers add records through Add and
' read them back through the default Item property, by 1-based index or by key, or walk
' CollectionObj directly. Clear and Remove act on the same collection.
Imports System.Runtime.InteropServices

<ProgId("clsTempTaxCodeUplifts_NET.clsTempTaxCodeUplifts")> _
Public Class clsTempTaxCodeUplifts
	
	Private mcolTempTaxCodeUplift As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsTempTaxCodeUplifts"

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempTaxCodeUplift
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTempTaxCodeUplift
		
		On Error GoTo Add_ERR
		
		Dim lobjTempTaxCodeUplift As clsTempTaxCodeUplift
		lobjTempTaxCodeUplift = New clsTempTaxCodeUplift
		If Len(vstrKey) = 0 Then
			mcolTempTaxCodeUplift.Add(lobjTempTaxCodeUplift)
		Else 
			mcolTempTaxCodeUplift.Add(lobjTempTaxCodeUplift, vstrKey)
		End If
		Add = lobjTempTaxCodeUplift
		lobjTempTaxCodeUplift = Nothing
		Exit Function

Add_ERR: 

		With Err
			' Only errors whose Source equals this assembly's name are retagged; errors from
			' elsewhere keep their Source, and every error is raised again to the caller.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsTempTaxCodeUplifts.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempTaxCodeUplift
		Get 
			' A numeric argument is taken as a position starting at 1 and a string as a key; an
			' index out of range or an unknown key raises an error.
			Item = mcolTempTaxCodeUplift.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get 
			Count = mcolTempTaxCodeUplift.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTempTaxCodeUplift.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		For lngCounter = mcolTempTaxCodeUplift.Count To 1 Step -1
			Call mcolTempTaxCodeUplift.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolTempTaxCodeUplift = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolTempTaxCodeUplift = Nothing
	End Sub
End Class
