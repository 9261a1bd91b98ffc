''' <summary>
''' COM callers create this class by this ProgId, so the string has to stay as it is.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBankAccounts_NET.clsBankAccounts")> _
Public Class clsBankAccounts
	Private Const mstr_MODULE_NAME As String = "clsBankAccounts"
	
	'local collection variable
	Private mcolBankAccount As Collection
	
	''' <summary>
	''' Returns the inner collection, not a copy; items added through it skip Add and, if not
	''' clsBankAccount, make Item's cast fail.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBankAccount
		End Get
	End Property
	
	' *********************************************
	'
	' Name:			Add
	' Inputs:		[Key] - String
	' Returns:		New object
	' Description:	Add a new object to the collection
	'
	' *********************************************
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>  _
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBankAccount
		'--------------------------------------------
		'Dimension variables
		Const MODULE_NAME As String = "Add"
		Dim strSource As String
		Dim strDescription As String
		'local variable to hold the new object
		Dim clsNew As clsBankAccount
		
		'Capture the initial Source property's value
		'Note: We do not retrieve the Description
		'      property at this point because it may have not yet been set.
		strSource = Err.Source
		
		' Any error from here on is caught by Add_ERR and raised again with the same number.
		On Error GoTo Add_ERR
		'--------------------------------------------
		'create a new object
		clsNew = New clsBankAccount
		
		' Empty or Nothing key: stored by position only. A duplicate key, compared without case,
		' raises an error.
		If Len(vstrKey) = 0 Then
			mcolBankAccount.Add(clsNew)
		Else
			mcolBankAccount.Add(clsNew, vstrKey)
		End If
		
		'Return the new object
		Add = clsNew
		
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'--------------------------------------------
		'Exit returning the new object
		Exit Function
		
' The new object is dropped. The source gets this method's name only when it equals the assembly
' name exactly.
Add_ERR: 
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'Store the current value in case it is
		'overwritten by an intermediate error.
		strDescription = Err.Description
		
		'Reset the source if this class was the first
		'to set it. If not, then just return the same
		'error.
		'i.e. Return the error to the class that
		'     actually caused the error.
		'Note: This code should not stay in
		'      the application completely, it is
		'      just a once only debug tool.
		If Err.Source = My.Application.Info.AssemblyName Then
			
			'Rethrow the error with additional information
			Err.Source = "clsBankAccounts.Add"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	' *********************************************
	'
	' Name:			Item
	' Inputs:		vvntIndexOrKey - Variant
	' Returns:		Type
	' Description:	Return an object corresponding to the
	'				index or key
	'
	' *********************************************
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBankAccount
		Get
			' A String is read as a key, a number as a 1-based position; an unknown key or
			' position raises an error.
			Item = CType(mcolBankAccount.Item(vvntIndexOrKey), clsBankAccount)
		End Get
	End Property
	
	' *********************************************
	'
	' Name:			Count
	' Inputs:		None
	' Returns:		long
	' Description:	Return the number of members in
	'				the collection
	'
	' *********************************************
	Public ReadOnly Property Count() As Integer
		Get
			' 0 for an empty collection; also the last valid position.
			Count = mcolBankAccount.Count
		End Get
	End Property
	
	' *********************************************
	'
	' Name:			Remove
	' Inputs:		vvntIndexOrKey - variant
	' Returns:		None
	' Description:	Remove an object from the collection
	'
	' *********************************************
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		' After a removal by position, each later item sits one position lower.
		mcolBankAccount.Remove(vvntIndexOrKey)
	End Sub
	
	' *********************************************
	'
	' Name:			Clear
	' Inputs:		None
	' Returns:		None
	' Description:	Clear all objects from the collection
	'
	' *********************************************
	Public Sub Clear()
		Dim iCount As Integer
		' Counting down keeps each position to remove in range. Counting up with three items would
		' remove 1 and 2, then fail at 3.
		For iCount = mcolBankAccount.Count To 1 Step -1
			mcolBankAccount.Remove(iCount)
		Next iCount
	End Sub
	
	' *********************************************
	' Description:	Setup this object when it is created.
	'
	' *********************************************
	Private Sub Class_Initialize_Renamed()
		'Create the collection when the object is created
		mcolBankAccount = New Collection
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	' *********************************************
	' Description:	Cleanup when the object is terminated.
	'
	' *********************************************
	Private Sub Class_Terminate_Renamed()
		'Destroy the collection on Termination
		Clear()
		'UPGRADE_NOTE: Object mcolBankAccount may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolBankAccount = Nothing
	End Sub
	''' <summary>
	''' Runs on the finalizer thread at no fixed time after the object is unreachable.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
