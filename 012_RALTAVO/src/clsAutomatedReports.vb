''' <summary>
''' COM callers create this class by this ProgId, so the string has to stay as it is.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAutomatedReports")> _
Public Class clsAutomatedReports
	Private Const mstr_MODULE_NAME As String = "clsAutomatedReports"
	
	'local collection variable
	Private mcolAutomatedReport As Collection
	
	''' <summary>
	''' Hands back the inner collection itself; objects added through it skip Add, and one that is
	''' not a clsAutomatedReport makes Item's cast fail.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAutomatedReport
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
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAutomatedReport
		'--------------------------------------------
		'Dimension variables
		Const MODULE_NAME As String = "Add"
		Dim strSource As String
		Dim strDescription As String
		'local variable to hold the new object
		Dim clsNew As clsAutomatedReport
		
		'Capture the initial Source property's value
		'Note: We do not retrieve the Description
		'      property at this point because it may have not yet been set.
		strSource = Err.Source
		
		' From here every error jumps to Add_ERR and is raised again, so a failed Add never
		' returns an object.
		On Error GoTo Add_ERR
		'--------------------------------------------
		'create a new object
		clsNew = New clsAutomatedReport
		
		' An empty or Nothing key adds by position only. A key already in use, compared without
		' case, raises an error.
		If Len(vstrKey) = 0 Then
			mcolAutomatedReport.Add(clsNew)
		Else
			mcolAutomatedReport.Add(clsNew, vstrKey)
		End If
		
		'Return the new object
		Add = clsNew
		
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'--------------------------------------------
		'Exit returning the new object
		Exit Function
		
' The new object is dropped. Only an error whose source matches the assembly name exactly gets
' this method's name; number and description are kept.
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
			Err.Source = "clsAutomatedReports.Add"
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
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAutomatedReport
		Get
			' A String is looked up as a key and a number as a 1-based position; anything not
			' found raises an error.
			Item = CType(mcolAutomatedReport.Item(vvntIndexOrKey), clsAutomatedReport)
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
			' 0 for an empty collection; the last valid position always equals Count.
			Count = mcolAutomatedReport.Count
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
		' Later items move down one position after a removal by position.
		mcolAutomatedReport.Remove(vvntIndexOrKey)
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
		' Removing from the last item down keeps each index valid; counting up past half the items
		' would ask for a position that no longer exists.
		For iCount = mcolAutomatedReport.Count To 1 Step -1
			mcolAutomatedReport.Remove(iCount)
		Next iCount
	End Sub
	
	' *********************************************
	' Description:	Setup this object when it is created.
	'
	' *********************************************
	Private Sub Class_Initialize_Renamed()
		'Create the collection when the object is created
		mcolAutomatedReport = New Collection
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
		'UPGRADE_NOTE: Object mcolAutomatedReport may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolAutomatedReport = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
