''' <summary>
''' Late-bound COM callers create this class by its ProgId, so changing the string breaks them.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAudits_NET.clsAudits")> _
Public Class clsAudits
	Private Const mstr_MODULE_NAME As String = "clsAudits"
	
	'property variable to hold the collection
	Private mcolAudit As Collection
	
	''' <summary>
	''' Returns the inner collection itself, so items added through it skip Add and need not be
	''' clsAudit; Item would then fail its cast.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAudit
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
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAudit
		'--------------------------------------------
		'Dimension variables
		Const MODULE_NAME As String = "Add"
		Dim strSource As String
		Dim strDescription As String
		Dim clsNew As clsAudit
		
		'Capture the initial Source property's value
		'Note: We do not retrieve the Description
		'      property at this point because it may have not yet been set.
		strSource = Err.Source
		
		On Error GoTo Add_ERR
		'--------------------------------------------
		'Create a new object
		clsNew = New clsAudit
		
		' An empty or Nothing key adds by position only. A key already present raises an error;
		' keys ignore case, so "A" and "a" collide.
		If Len(vstrKey) = 0 Then
			mcolAudit.Add(clsNew)
		Else
			mcolAudit.Add(clsNew, vstrKey)
		End If
		
		'Return the new object
		Add = clsNew
		
		'Cleanup before leaving
		'UPGRADE_NOTE: Object clsNew may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		clsNew = Nothing
		
		'--------------------------------------------
		'Exit returning the new object
		Exit Function
		
' Only an error whose source equals the application title, compared ignoring case, gets this
' class's name; the raise below keeps the original number and description.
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
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			
			'Rethrow the error with additional information
			Err.Source = "clsAudits.Add"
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
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAudit
		Get
			' A String is read as a key, a number as a 1-based position; an unknown key or a
			' position outside 1 to Count raises an error.
			Item = CType(mcolAudit.Item(vvntIndexOrKey), clsAudit)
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
			Count = mcolAudit.Count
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
		mcolAudit.Remove(vvntIndexOrKey)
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
		Dim i As Integer
		' Removing from the end keeps the remaining indexes valid. Counting up with three items
		' would remove 1 and 2, then fail at 3.
		For i = mcolAudit.Count To 1 Step -1
			mcolAudit.Remove(i)
		Next i
	End Sub
	
	' *********************************************
	' Description:	Setup this object when it is created.
	'
	' *********************************************
	Private Sub Class_Initialize_Renamed()
		'Create the collection when the object is created
		mcolAudit = New Collection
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
		'UPGRADE_NOTE: Object mcolAudit may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolAudit = Nothing
	End Sub
	''' <summary>
	''' Runs on the finalizer thread at no set time after the object becomes unreachable.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
