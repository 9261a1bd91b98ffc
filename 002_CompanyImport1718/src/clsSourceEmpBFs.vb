''' <summary>
''' Holds the clsSourceEmpBF records in one Microsoft.VisualBasic Collection. Each record can be
''' reached by its 1-based position and, when Add was given a key, by that key. Callers create
''' records only through Add, which returns the stored reference to be filled in. They read them
''' back through the default Item property or by enumerating CollectionObj. New must run first
''' because it creates the collection that every member uses; Clear and the finalizer empty it from
''' the last position down.
''' </summary>
Friend Class clsSourceEmpBFs
	Const mstr_MODULE_NAME As String = "clsSourceEmpBFs"
	'------------------------------------------------------------------------
	Private mcolSourceEmployeeBF As Collection
	'------------------------------------------------------------------------

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceEmployeeBF
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceEmpBF
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Add
		'|  Type:     FUNCTION
		'----------------------------------------------------------------------------------------------------------------*
		On Error GoTo ErrorTrap
		Dim objSourceEmployeeBF As New clsSourceEmpBF

		' Len treats both an empty string and Nothing as 0, so either one adds the record without
		' a key. A duplicate key makes Collection.Add raise an error instead of replacing the
		' earlier record.
		If Len(vstrKey) = 0 Then
			mcolSourceEmployeeBF.Add(objSourceEmployeeBF)
		Else
			mcolSourceEmployeeBF.Add(objSourceEmployeeBF, vstrKey)
		End If
		' The caller gets the reference held by the collection, so properties set afterwards
		' change the stored record. Clearing the local variable on the next line leaves both
		' untouched.
		Add = objSourceEmployeeBF
		'UPGRADE_NOTE: Object objSourceEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objSourceEmployeeBF = Nothing
		Exit Function

ErrorTrap:
		With Err
			' Only an error whose Source is this assembly's name is renamed to this method. Errors
			' from elsewhere keep their Source, and both kinds are re-raised with their number and
			' description unchanged.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsSourceEmpBFs.Add"
			End If
			.Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
		End With
	End Function

	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceEmpBF
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Item
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Item = mcolSourceEmployeeBF.Item(vvntIndexOrKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			'----------------------------------------------------------------------------------------------------------------*
			'|  Name:     Count
			'|  Type:     PROPERTY
			'----------------------------------------------------------------------------------------------------------------*
			Count = mcolSourceEmployeeBF.Count
		End Get
	End Property

	''' <summary>
	''' Takes a 1-based position or a key, like Item. Removing an earlier position moves every later
	''' record down by one.
	''' </summary>
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Remove
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeBF.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Clear
		'|  Type:     SUB
		'|  Purpose:  Empty explicitly the collection
		'----------------------------------------------------------------------------------------------------------------*
		Dim lngObjectCount As Integer

		For lngObjectCount = mcolSourceEmployeeBF.Count To 1 Step -1
			mcolSourceEmployeeBF.Remove(lngObjectCount)
		Next lngObjectCount
	End Sub

	Private Sub Class_Initialize_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Initialize
		'|  Type:     SUB
		'----------------------------------------------------------------------------------------------------------------*
		mcolSourceEmployeeBF = New Collection
	End Sub

	Public Sub New()
		MyBase.New()
		' Without this call, mcolSourceEmployeeBF stays Nothing and the first Add fails.
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'----------------------------------------------------------------------------------------------------------------*
		'|  Name:     Class_Terminate
		'|  Type:     SUB
		'|  Purpose:  When this class terminates, so will all the data within it.
		'----------------------------------------------------------------------------------------------------------------*
		Me.Clear()

		'UPGRADE_NOTE: Object mcolSourceEmployeeBF may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceEmployeeBF = Nothing
	End Sub

	Protected Overrides Sub Finalize()
		' The collection is emptied and released here, before the base class finalizer runs.
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
