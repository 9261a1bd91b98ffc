''' <summary>
''' COM callers create this class by this ProgId string, so it must not change.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBatchNumbers_NET.clsBatchNumbers")> _
Public Class clsBatchNumbers
	Private Const mstr_MODULE_NAME As String = "clsBatchNumbers"
	
	'local collection variable
	Private mcolBatchNumber As Collection
	
	''' <summary>
	''' Hands out the inner collection itself; direct additions bypass Add and, if not
	''' clsBatchNumber, make Item's cast fail.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBatchNumber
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
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBatchNumber
		'--------------------------------------------
		'Dimension variables
		Const MODULE_NAME As String = "Add"
		Dim strSource As String
		Dim strDescription As String
		'local variable to hold the new object
		Dim clsNew As clsBatchNumber
		
		'Capture the initial Source property's value
		'Note: We do not retrieve the Description
		'      property at this point because it may have not yet been set.
		strSource = Err.Source
		
		' From here every error goes to Add_ERR and is raised again, so Add returns the new object
		' or raises.
		On Error GoTo Add_ERR
		'--------------------------------------------
		'create a new object
		clsNew = New clsBatchNumber
		
		' An empty or Nothing key adds by position only. A key already present, compared without
		' case, raises an error.
		If Len(vstrKey) = 0 Then
			mcolBatchNumber.Add(clsNew)
		Else
			mcolBatchNumber.Add(clsNew, vstrKey)
		End If
		
		'Return the new object
		Add = clsNew
		
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'--------------------------------------------
		'Exit returning the new object
		Exit Function
		
' The new object is dropped. The source is renamed only on an exact, case-sensitive match with the
' assembly name.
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
			Err.Source = "clsBatchNumbers.Add"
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
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBatchNumber
		Get
			' Key if a String, 1-based position if a number; a missing key or out-of-range
			' position raises an error.
			Item = CType(mcolBatchNumber.Item(vvntIndexOrKey), clsBatchNumber)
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
			' 0 when empty; positions run from 1 to Count.
			Count = mcolBatchNumber.Count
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
		' Later items shift down one position after removal by position.
		mcolBatchNumber.Remove(vvntIndexOrKey)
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
		' Removing from the end keeps the remaining indexes valid. Counting up with three items
		' would remove 1 and 2, then fail at 3.
		For iCount = mcolBatchNumber.Count To 1 Step -1
			mcolBatchNumber.Remove(iCount)
		Next iCount
	End Sub
	
	' *********************************************
	' Description:	Setup this object when it is created.
	'
	' *********************************************
	Private Sub Class_Initialize_Renamed()
		'Create the collection when the object is created
		mcolBatchNumber = New Collection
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
		'UPGRADE_NOTE: Object mcolBatchNumber may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolBatchNumber = Nothing
	End Sub
	''' <summary>
	''' Called by the garbage collector on its own thread, at an unpredictable time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
