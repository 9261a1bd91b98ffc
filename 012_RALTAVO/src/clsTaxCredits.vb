' Keeps clsTaxCredit records in a VB Collection: Add creates, optionally keys and returns each new
' record for the caller to fill, and Item, Count, Remove and Clear act on that collection.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTaxCredits_NET.clsTaxCredits")> Public Class clsTaxCredits
	Private Const mstr_MODULE_NAME As String = "clsTaxCredits"
	Private mcolTaxCredit As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTaxCredit
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxCredit
		
		On Error GoTo ErrHandler
		
		Dim lobjTaxCredit As clsTaxCredit
		
		lobjTaxCredit = New clsTaxCredit
		
		If Len(vstrKey) = 0 Then
			mcolTaxCredit.Add(lobjTaxCredit)
		Else 
			mcolTaxCredit.Add(lobjTaxCredit, vstrKey)
		End If
		
		' The collection and the caller share this one object, so properties set on the returned
		' record show up when it is read back through Item; clearing the local variable afterwards
		' leaves both references intact.
		Add = lobjTaxCredit
		lobjTaxCredit = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsTaxCredits.Add"
			.Raise(.Number)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxCredit
		Get
			Item = mcolTaxCredit.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolTaxCredit.Count
		End Get
	End Property
	
	''' <summary>
	''' Remove takes a key or a 1-based position and raises an error if neither matches.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTaxCredit.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intCount As Integer
		Dim intLoop As Integer
		
		intCount = mcolTaxCredit.Count
		For intLoop = intCount To 1 Step - 1
			mcolTaxCredit.Remove(intLoop)
		Next intLoop
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolTaxCredit = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolTaxCredit = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
