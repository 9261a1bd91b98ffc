''' <summary>
''' Manages a set of clsSourceEmpPension objects held in one Microsoft.VisualBasic Collection, which
''' is created in New and emptied and released by the finalizer. Add is the only member that creates
''' items. It returns each new object already stored, so the caller sets its values afterwards.
''' Item, Count and Remove work with positions from 1 or text keys, and Clear empties the whole set.
''' CollectionObj returns the internal Collection reference itself, so changes made through it
''' bypass Add.
''' </summary>
Friend Class clsSourceEmpPensions
	Const mstr_MODULE_NAME As String = "clsSourceEmpPensions"
	'------------------------------------------------------------------------
	Private mcolSourceEmployeePension As Collection
	'------------------------------------------------------------------------

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceEmployeePension
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceEmpPension
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Add
		'|  Type:     FUNCTION
		'----------------------------------------------------------------------------------------------------------------*
		On Error GoTo ErrorTrap
		Dim objSourceEmployeePension As New clsSourceEmpPension

		' A blank or missing key means the item is stored without a key and can only be found by
		' position. A repeated key is refused by the Collection with an error.
		If Len(vstrKey) = 0 Then
			mcolSourceEmployeePension.Add(objSourceEmployeePension)
		Else
			mcolSourceEmployeePension.Add(objSourceEmployeePension, vstrKey)
		End If
		Add = objSourceEmployeePension
		'UPGRADE_NOTE: Object objSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objSourceEmployeePension = Nothing
		Exit Function

' Re-raises every error with its number and description unchanged. The Source is replaced only
' when it is still the assembly name, so the message points at this method.
ErrorTrap:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsSourceEmpPensions.Add"
			End If
			.Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
		End With
	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceEmpPension
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Item
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Item = mcolSourceEmployeePension.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Count
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Count = mcolSourceEmployeePension.Count
		End Get
	End Property

	''' <summary>
	''' An unknown key, or a position outside 1 to Count, raises an error from the Collection. After
	''' a removal, the later items move down one position.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Remove
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeePension.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Clear
		'|  Type:     SUB
		'|  Purpose:  Empty explicitly the collection
		'----------------------------------------------------------------------------------------------------------------*
		Dim lngObjectCount As Integer

		' Removes from the end towards the start because each removal shortens the collection. For
		' a Count of 4 the order is 4, 3, 2, 1; ascending order would fail at position 3.
		For lngObjectCount = mcolSourceEmployeePension.Count To 1 Step -1
			mcolSourceEmployeePension.Remove(lngObjectCount)
		Next lngObjectCount
	End Sub

	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Initialize
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeePension = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		' Sets up the collection before any member can use it.
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Terminate
		'|  Type:     SUB
		'|  Purpose:  When this class terminates, so will all the data within it.
		'----------------------------------------------------------------------------------------------------------------*
		Me.Clear()

		'UPGRADE_NOTE: Object mcolSourceEmployeePension may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceEmployeePension = Nothing
	End Sub

	Protected Overrides Sub Finalize()
		' Called only by the garbage collector, at no fixed time.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
