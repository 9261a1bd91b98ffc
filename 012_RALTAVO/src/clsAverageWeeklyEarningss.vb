''' <summary>
''' COM callers create this class by this ProgId string, so it must stay unchanged for them.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAverageWeeklyEarningss")> _
Public Class clsAverageWeeklyEarningss
	Private Const mstr_MODULE_NAME As String = "clsAverageWeeklyEarningss"
							
	'local collection variable
	Private mcolAverageWeeklyEarnings As Collection
	
	''' <summary>
	''' The inner collection itself is returned; direct additions bypass Add and need not be
	''' clsAverageWeeklyEarnings, so Item's cast can then fail.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAverageWeeklyEarnings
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
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAverageWeeklyEarnings
		'--------------------------------------------
		'Dimension variables
		Const MODULE_NAME As String = "Add"
		Dim strSource As String
		Dim strDescription As String
		'local variable to hold the new object
		Dim clsNew As clsAverageWeeklyEarnings
		
		'Capture the initial Source property's value
		'Note: We do not retrieve the Description
		'      property at this point because it may have not yet been set.
		strSource = Err.Source
		
		' Errors below go to Add_ERR and are raised again, so the caller sees the original error
		' number.
		On Error GoTo Add_ERR
		'--------------------------------------------
		'create a new object
		clsNew = New clsAverageWeeklyEarnings
		
		' An empty or Nothing key means no key. A key already held, compared without case, raises
		' an error.
		If Len(vstrKey) = 0 Then
			mcolAverageWeeklyEarnings.Add(clsNew)
		Else
			mcolAverageWeeklyEarnings.Add(clsNew, vstrKey)
		End If
		
		'Return the new object
		Add = clsNew
		
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'--------------------------------------------
		'Exit returning the new object
		Exit Function
		
' The new object is dropped. The source is replaced only on an exact, case-sensitive match with
' the assembly name.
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
			Err.Source = "clsAverageWeeklyEarningss.Add"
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
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAverageWeeklyEarnings
		Get
			' String arguments are keys, numeric ones 1-based positions; a missing key or a
			' position outside 1 to Count raises an error.
			Item = CType(mcolAverageWeeklyEarnings.Item(vvntIndexOrKey), clsAverageWeeklyEarnings)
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
			' 0 when empty; positions run from 1 to this value.
			Count = mcolAverageWeeklyEarnings.Count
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
		' Removing by position moves every later item down one, so stored positions can go stale.
		mcolAverageWeeklyEarnings.Remove(vvntIndexOrKey)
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
		' Going from Count down to 1 removes the last item each time. With four items, counting up
		' would remove 1 and 2, then fail at 3.
		For iCount = mcolAverageWeeklyEarnings.Count To 1 Step -1
			mcolAverageWeeklyEarnings.Remove(iCount)
		Next iCount
	End Sub
	
	' *********************************************
	' Description:	Setup this object when it is created.
	'
	' *********************************************
	Private Sub Class_Initialize_Renamed()
		'Create the collection when the object is created
		mcolAverageWeeklyEarnings = New Collection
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
		'UPGRADE_NOTE: Object mcolAverageWeeklyEarnings may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolAverageWeeklyEarnings = Nothing
	End Sub
	''' <summary>
	''' Called by the garbage collector on its own thread at no set time.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
