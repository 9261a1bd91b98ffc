' Wraps a Visual Basic Collection of clsBankAccount objects. New creates the collection, and Add
' puts a new empty account in it and returns it. Item, Count and Remove pass straight through to
' the collection, and Clear removes every entry. The finalizer clears and releases the collection
' when the garbage collector reclaims the wrapper.
Imports System.Runtime.InteropServices

''' <summary>
''' This ProgId uses the clsBankAccounts_NET prefix rather than the clsTempHolMaint_NET prefix
''' carried by several other collection classes here, so COM clients must create it by this name.
''' </summary>
<ProgId("clsBankAccounts_NET.clsBankAccounts")> _
Public Class clsBankAccounts
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBankAccounts"
	
	'## MEMBER VARIABLES
	Private mcolBankAccount As Collection
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBankAccount
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBankAccount
		
		On Error GoTo ErrLabel
		Const mstr_PROCEDURE_NAME As String = "Add"
		Dim lclsBankAccount As clsBankAccount
		
		'create a new object
		lclsBankAccount = New clsBankAccount
		
		'add the object to the collection
		If Len(vstrKey) = 0 Then
			mcolBankAccount.Add(lclsBankAccount)
		Else
			mcolBankAccount.Add(lclsBankAccount, vstrKey)
		End If
		
		'return the object
		Add = lclsBankAccount
		' Clearing the local does not end the record's life, because the collection and the return
		' value still refer to it.
		lclsBankAccount = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = mstr_MODULE_NAME & "." & mstr_PROCEDURE_NAME
			End If
			.Raise(.Number, .Source, .Description)
		End With
		Add = Nothing
		
	End Function
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBankAccount
		Get
			Item = mcolBankAccount(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolBankAccount.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolBankAccount.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lintCounter As Integer
		
		For lintCounter = mcolBankAccount.Count To 1 Step -1
			mcolBankAccount.Remove(lintCounter)
		Next lintCounter
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		'create the collection object
		mcolBankAccount = New Collection
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		'destroy the collection object
		mcolBankAccount = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
