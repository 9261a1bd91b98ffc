''' <summary>
''' Wraps a 1-based Visual Basic Collection of clsTempTaxCodeUplift objects. Add creates a blank
''' item, stores it under an optional key and returns it for the caller to fill, while Item, Count,
''' Remove and Clear act on the same collection. The constructor creates the collection before any
''' other member can use it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempTaxCodeUplifts_NET.clsTempTaxCodeUplifts")>
Public Class clsTempTaxCodeUplifts
	Private Const mstr_MODULE_NAME As String = "clsTempTaxCodeUplifts"
	
	Private mcolTempTaxCodeUplift As Collection
	''' <summary>
	''' Hands out the live collection itself, so anything added or removed through it changes this
	''' wrapper too.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempTaxCodeUplift
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTempTaxCodeUplift
		On Error GoTo ErrHandler
		
		Dim objNew As clsTempTaxCodeUplift
		
		
		objNew = New clsTempTaxCodeUplift
		
		' A null or empty key adds the item without a key, because Len gives 0 for both; a
		' duplicate key raises an error.
		If Len(vstrKey) = 0 Then
			mcolTempTaxCodeUplift.Add(objNew)
		Else
			mcolTempTaxCodeUplift.Add(objNew, vstrKey)
		End If
		
		Add = objNew
		objNew = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			' Only errors still tagged with this assembly's name get the method name as their
			' source; then the error is raised again, unchanged otherwise.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsTempTaxCodeUplifts.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Takes either a 1-based position or a string key; a missing key or an index out of range
	''' raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempTaxCodeUplift
		Get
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
		
		' Counting down avoids the shift caused by each removal: for 2 items it removes index 2
		' and then 1, and both exist when removed.
		For lngCounter = mcolTempTaxCodeUplift.Count To 1 Step -1
			mcolTempTaxCodeUplift.Remove(lngCounter)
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
		
		Call Clear()
		
		mcolTempTaxCodeUplift = Nothing
		
	End Sub
End Class
