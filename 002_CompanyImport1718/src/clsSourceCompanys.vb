' Keeps clsSourceCompany objects in a 1-based VB Collection that the constructor creates. Add
' makes each company and returns it for the caller to fill in, with an optional key for later
' lookup. Finalization empties the collection through Clear.
Option Strict Off
Option Explicit On
Friend Class clsSourceCompanys
	
	Private Const mstr_MODULE_NAME As String = "clsSourceCompanys"
	
	''' <summary>
	''' The same object is handed out by CollectionObj, so items added there bypass Add but still
	''' count here.
	''' </summary>
	Private mcolSourceCompany As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSourceCompany
		End Get
	End Property
	
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSourceCompany
		
		'UPGRADE_NOTE: Object clsNewObj may not be destroyed until it is set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim clsNewObj As clsSourceCompany
		
		On Error GoTo ErrorHandler
		
        clsNewObj = New clsSourceCompany

        ' An empty or Nothing key adds the company by position only. Keys are compared without
        ' regard to case, so a key differing only in case counts as a duplicate and makes Add
        ' fail.
        If Len(vstrKey) = 0 Then
            mcolSourceCompany.Add(clsNewObj)
        Else
            mcolSourceCompany.Add(clsNewObj, vstrKey)
        End If

        Add = clsNewObj

LABEL_EXIT: 
        clsNewObj = Nothing
        Exit Function

ErrorHandler: 
        With Err
            ' Relabels only errors whose Source is still this assembly, then rethrows to the
            ' caller.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsSourceCompanys.Add"
            End If
            .Raise(.Number, .Source, .Description)
        End With
        GoTo LABEL_EXIT

    End Function
	
	Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSourceCompany
		Get
			' Under Option Strict Off, the Object from the collection is narrowed to
			' clsSourceCompany at run time. Something of another type stored through CollectionObj
			' fails here with an InvalidCastException.
			Item = mcolSourceCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolSourceCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		
		mcolSourceCompany.Remove(vvntIndexOrKey)
		
	End Sub
	
	Public Sub Clear()
		
		Dim lngIndex As Integer
		
		' Removes from the end because each removal renumbers later positions. An empty collection
		' skips the loop.
		For lngIndex = mcolSourceCompany.Count To 1 Step -1
			mcolSourceCompany.Remove((lngIndex))
		Next lngIndex
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
        mcolSourceCompany = New Collection

    End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		Clear()
		
		'UPGRADE_NOTE: Object mcolSourceCompany may not be destroyed until it is set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolSourceCompany = Nothing
		
	End Sub
End Class
