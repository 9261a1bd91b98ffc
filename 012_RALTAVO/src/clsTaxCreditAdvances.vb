' Keeps clsTaxCreditAdvance records in a 1-based VB Collection: Add makes and optionally keys each
' record, and the other members pass straight through. The constructor creates the collection and
' the finalizer empties it.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTaxCreditAdvances_NET.clsTaxCreditAdvances")> Public Class clsTaxCreditAdvances
	Private Const mstr_MODULE_NAME As String = "clsTaxCreditAdvances"
	Private mcolTaxCreditAdvance As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTaxCreditAdvance
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxCreditAdvance
		
		On Error GoTo ErrHandler
		
		Dim lobjTaxCreditAdvance As clsTaxCreditAdvance
		
		lobjTaxCreditAdvance = New clsTaxCreditAdvance
		
		' Len treats Nothing and "" alike, so both add the record without a key, and it can then
		' be reached only by position.
		If Len(vstrKey) = 0 Then
			mcolTaxCreditAdvance.Add(lobjTaxCreditAdvance)
		Else 
			mcolTaxCreditAdvance.Add(lobjTaxCreditAdvance, vstrKey)
		End If
		
		Add = lobjTaxCreditAdvance
		lobjTaxCreditAdvance = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsTaxCreditAdvances.Add"
			.Raise(.Number)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxCreditAdvance
		Get
			Item = mcolTaxCreditAdvance.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolTaxCreditAdvance.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTaxCreditAdvance.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intCount As Integer
		Dim intLoop As Integer
		
		intCount = mcolTaxCreditAdvance.Count
		' Going from the last index down means each Remove takes the current last item, so no
		' position shifts: 2 items are removed as 2, then 1.
		For intLoop = intCount To 1 Step - 1
			mcolTaxCreditAdvance.Remove(intLoop)
		Next intLoop
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		mcolTaxCreditAdvance = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolTaxCreditAdvance = Nothing
	End Sub
	
	''' <summary>
	''' Runs when the garbage collector finalizes the wrapper, at a time the program does not
	''' control, so this Clear is not a way to empty the list promptly.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
