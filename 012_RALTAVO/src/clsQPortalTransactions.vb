' Keeps a 1-based Visual Basic Collection of clsQPortalTransaction objects. Add creates each new
' item and stores it, and the other members look up, count or remove items. The constructor
' creates the collection, and finalization empties and releases it.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsQPortalTransactions")> Public Class clsQPortalTransactions
	
	Private Const mstr_MODULE_NAME As String = "clsQPortalTransactions"
	
	Private mcolQPortalTransaction As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolQPortalTransaction
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsQPortalTransaction
		
		Dim lobjQPortalTransaction As clsQPortalTransaction
		
		On Error GoTo ErrorHandler
		
		lobjQPortalTransaction = New clsQPortalTransaction
		
		' With an empty key the item is stored unkeyed and can be reached only by position; a
		' duplicate key makes Collection.Add raise an error.
		If Len(vstrKey) = 0 Then
			mcolQPortalTransaction.Add(lobjQPortalTransaction)
		Else
			mcolQPortalTransaction.Add(lobjQPortalTransaction, vstrKey)
		End If
		
		Add = lobjQPortalTransaction
		lobjQPortalTransaction = Nothing
		Exit Function
		
ErrorHandler: 
		
		With Err
			' Errors raised within this assembly take this method's name as source before being
			' re-raised.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsQPortalTransactions.Add"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Takes a 1-based position or a string key.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsQPortalTransaction
		Get
			Item = mcolQPortalTransaction.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolQPortalTransaction.Count()
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolQPortalTransaction.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintIndex As Integer
		
		' Runs from the last position down, so each removal leaves the positions still to visit
		' unchanged.
		For lintIndex = mcolQPortalTransaction.Count To 1 Step -1
			mcolQPortalTransaction.Remove(lintIndex)
		Next 
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolQPortalTransaction = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Call Clear()
		mcolQPortalTransaction = Nothing
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
