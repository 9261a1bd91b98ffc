''' <summary>
''' Collects clsSourceEmpBFNI objects in a Microsoft.VisualBasic Collection that New creates and the
''' finalizer clears and releases. Items are created only through Add, which builds the object,
''' stores it with or without a text key and returns it for the caller to fill. They are then read
''' by position or key through Item, counted, removed one at a time or cleared together.
''' CollectionObj exposes the same Collection, so enumerating or changing it acts on this object's
''' contents directly.
''' </summary>
Friend Class clsSourceEmpBFNIs
	Const mstr_MODULE_NAME As String = "clsSourceEmpBFNIs"
	'------------------------------------------------------------------------
	Private mcolSourceEmployeeBFNI As Collection
	'------------------------------------------------------------------------

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceEmployeeBFNI
		End Get
	End Property

	''' <summary>
	''' No key, or an empty one, stores the object by position only. A key that matches an existing
	''' one, ignoring case, is rejected by the Collection with an error, which the trap re-raises.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceEmpBFNI
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Add
		'|  Type:     FUNCTION
		'----------------------------------------------------------------------------------------------------------------*
		On Error GoTo ErrorTrap
		Dim objSourceEmployeeBFNI As New clsSourceEmpBFNI

		If Len(vstrKey) = 0 Then
			mcolSourceEmployeeBFNI.Add(objSourceEmployeeBFNI)
		Else
			mcolSourceEmployeeBFNI.Add(objSourceEmployeeBFNI, vstrKey)
		End If
		' Returns the very object the collection holds, so the values set on it are what Item
		' later returns.
		Add = objSourceEmployeeBFNI
		'UPGRADE_NOTE: Object objSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objSourceEmployeeBFNI = Nothing
		Exit Function

ErrorTrap:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsSourceEmpBFNIs.Add"
			End If
			.Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
		End With
	End Function

	''' <summary>
	''' Passing an Integer selects the nth item counting from 1, and passing a String selects by
	''' key. Either one that matches nothing raises an error.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceEmpBFNI
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Item
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Item = mcolSourceEmployeeBFNI.Item(vvntIndexOrKey)
		End Get
	End Property

	''' <summary>
	''' Reflects the live collection, so it drops by one after each Remove and is 0 after Clear.
	''' </summary>
	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Count
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Count = mcolSourceEmployeeBFNI.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Remove
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeBFNI.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Clear
		'|  Type:     SUB
		'|  Purpose:  Empty explicitly the collection
		'----------------------------------------------------------------------------------------------------------------*
		Dim lngObjectCount As Integer

		' Goes from Count down to 1, so each removal takes the current last item. For a Count of 2
		' it removes position 2 and then position 1; for a Count of 0 the loop is skipped.
		For lngObjectCount = mcolSourceEmployeeBFNI.Count To 1 Step -1
			mcolSourceEmployeeBFNI.Remove(lngObjectCount)
		Next lngObjectCount
	End Sub

	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Initialize
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeBFNI = New Collection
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

		'UPGRADE_NOTE: Object mcolSourceEmployeeBFNI may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceEmployeeBFNI = Nothing
	End Sub

	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
