''' <summary>
''' Holds clsSourceEmployee objects in a Microsoft.VisualBasic Collection, kept in the order they
''' were added and optionally keyed by text. New creates the collection, and Add creates each
''' object, stores it and returns it for filling. Item, Count, Remove and Clear act on the same
''' collection, so nothing works until the constructor has run. The finalizer clears the collection
''' and drops the reference. CollectionObj gives callers the inner Collection for enumeration.
''' </summary>
Friend Class clsSourceEmployees
	Const mstr_MODULE_NAME As String = "clsSourceEmployees"
	'------------------------------------------------------------------------
	Private mcolSourceEmployee As Collection
	'------------------------------------------------------------------------

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceEmployee
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceEmployee
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Add
		'|  Type:     FUNCTION
		'----------------------------------------------------------------------------------------------------------------*
		On Error GoTo ErrorTrap
		Dim objSourceEmployee As New clsSourceEmployee

		' Len of an empty string or Nothing is 0, so both store the object without a key. A key
		' already present, ignoring case, makes the Collection raise an error that goes to the
		' trap below.
		If Len(vstrKey) = 0 Then
			mcolSourceEmployee.Add(objSourceEmployee)
		Else
			mcolSourceEmployee.Add(objSourceEmployee, vstrKey)
		End If
		' The object returned is the one inside the collection, not a copy, so later property
		' changes show up through Item.
		Add = objSourceEmployee
		'UPGRADE_NOTE: Object objSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objSourceEmployee = Nothing
		Exit Function

' Keeps the error number and description, replaces an assembly-name Source with this method's name
' and raises the error again, so callers see where Add failed.
ErrorTrap:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsSourceEmployees.Add"
			End If
			.Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
		End With
	End Function

	''' <summary>
	''' An Integer argument is a position counting from 1, and a String is a key. No match raises an
	''' error instead of returning Nothing.
	''' </summary>
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceEmployee
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Item
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Item = mcolSourceEmployee.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Count
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Count = mcolSourceEmployee.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Remove
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployee.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Clear
		'|  Type:     SUB
		'|  Purpose:  Empty explicitly the collection
		'----------------------------------------------------------------------------------------------------------------*
		Dim lngObjectCount As Integer

		' Working backwards removes the last item each time: with 3 items the positions are 3, 2,
		' 1. Working forwards would skip items and fail once the index exceeds the number that
		' remain.
		For lngObjectCount = mcolSourceEmployee.Count To 1 Step -1
			mcolSourceEmployee.Remove(lngObjectCount)
		Next lngObjectCount
	End Sub

	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Initialize
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployee = New Collection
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

		'UPGRADE_NOTE: Object mcolSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceEmployee = Nothing
	End Sub

	Protected Overrides Sub Finalize()
		' Runs on finalization: clears and releases the collection, then lets the base class
		' finalize.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
