''' <summary>
''' Keeps clsSourceEmpAEO objects in a Microsoft.VisualBasic Collection, in the order they were
''' added and optionally under a text key. Add creates each item, stores it and returns the same
''' reference, so the caller fills the item in place. Item, Count, Remove and Clear all work on that
''' one collection. The constructor must create the collection before any of these run, and the
''' finalizer empties it and drops it. CollectionObj hands out the inner Collection itself, so
''' changes made through it change this object's contents.
''' </summary>
Friend Class clsSourceEmpAEOs
	Const mstr_MODULE_NAME As String = "clsSourceEmpAEOs"
	'------------------------------------------------------------------------
	Private mcolSourceEmployeeAEO As Collection
	'------------------------------------------------------------------------

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceEmployeeAEO
		End Get
	End Property

	''' <summary>
	''' An empty key, which is the default, stores the item without a key, so only its 1-based
	''' position can reach it. A key already in use makes the Collection raise an error, and keys
	''' are compared without regard to case.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceEmpAEO
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Add
		'|  Type:     FUNCTION
		'----------------------------------------------------------------------------------------------------------------*
		On Error GoTo ErrorTrap
		Dim objSourceEmployeeAEO As New clsSourceEmpAEO

		If Len(vstrKey) = 0 Then
			mcolSourceEmployeeAEO.Add(objSourceEmployeeAEO)
		Else
			mcolSourceEmployeeAEO.Add(objSourceEmployeeAEO, vstrKey)
		End If
		Add = objSourceEmployeeAEO
		'UPGRADE_NOTE: Object objSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objSourceEmployeeAEO = Nothing
		Exit Function

' An error whose Source is this assembly's name gets this method's name as its Source instead. The
' error is always raised again with its number and description, so a failed Add reaches the
' caller.
ErrorTrap:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsSourceEmpAEOs.Add"
			End If
			.Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
		End With
	End Function

	''' <summary>
	''' A number picks an item by position, counting from 1, and a string picks it by key. If
	''' nothing matches, an error is raised rather than Nothing being returned.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceEmpAEO
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Item
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Item = mcolSourceEmployeeAEO.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Count
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Count = mcolSourceEmployeeAEO.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Remove
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeAEO.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Clear
		'|  Type:     SUB
		'|  Purpose:  Empty explicitly the collection
		'----------------------------------------------------------------------------------------------------------------*
		Dim lngObjectCount As Integer

		' Counting down keeps the positions stable: with 3 items it removes 3, then 2, then 1.
		' Counting up would shift the items and run past the end. With 0 items the loop body never
		' runs.
		For lngObjectCount = mcolSourceEmployeeAEO.Count To 1 Step -1
			mcolSourceEmployeeAEO.Remove(lngObjectCount)
		Next lngObjectCount
	End Sub

	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Initialize
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeAEO = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Terminate
		'|  Type:     SUB
		'|  Purpose:  When this class terminates, so will all the data within it.
		'----------------------------------------------------------------------------------------------------------------*
		Me.Clear()

		'UPGRADE_NOTE: Object mcolSourceEmployeeAEO may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceEmployeeAEO = Nothing
	End Sub

	Protected Overrides Sub Finalize()
		' Runs whenever the garbage collector finalizes this object, and clears and releases the
		' collection before the base finalizer runs.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
