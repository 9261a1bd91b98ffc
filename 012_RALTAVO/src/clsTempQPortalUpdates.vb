''' <summary>
''' Wraps a 1-based Visual Basic Collection of clsTempQPortalUpdate objects. Add creates a blank
''' item, stores it under an optional key and returns it for the caller to fill. Item, Count, Remove
''' and Clear pass straight through to that same collection. The constructor builds the collection,
''' and every other member depends on that.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempQPortalUpdates")>
Public Class clsTempQPortalUpdates
	Private Const mstr_MODULE_NAME As String = "clsTempQPortalUpdates"
	
	Private mcolTempQPortalUpdate As Collection
	''' <summary>
	''' Returns the live collection, not a copy, so changes made through it show in Count and Item;
	''' the class has no enumerator of its own.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTempQPortalUpdate
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTempQPortalUpdate
		On Error GoTo ErrHandler
		
		Dim objNew As clsTempQPortalUpdate
		
		
		objNew = New clsTempQPortalUpdate
		
		' Len(Nothing) is also 0, so a null key adds the item without a key; a key already in use
		' makes Collection.Add raise an error, and the new object is dropped.
		If Len(vstrKey) = 0 Then
			mcolTempQPortalUpdate.Add(objNew)
		Else
			mcolTempQPortalUpdate.Add(objNew, vstrKey)
		End If
		
		Add = objNew
		objNew = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			' An error whose source is still this assembly is relabelled with the method name,
			' then raised again with the same number and description, so Add either returns a
			' stored item or fails.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsTempQPortalUpdates.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' A numeric argument is a 1-based position and a string is a key; an unknown key or an index
	''' out of range raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTempQPortalUpdate
		Get
			Item = mcolTempQPortalUpdate.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolTempQPortalUpdate.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTempQPortalUpdate.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim lngCounter As Integer
		
		' Removes from the end so the indexes still to be used stay valid: with 3 items it removes
		' 3, 2 and then 1, while counting upward would reach index 3 with only one item left.
		For lngCounter = mcolTempQPortalUpdate.Count To 1 Step -1
			mcolTempQPortalUpdate.Remove(lngCounter)
		Next lngCounter
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolTempQPortalUpdate = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		
		mcolTempQPortalUpdate = Nothing
		
	End Sub
End Class
