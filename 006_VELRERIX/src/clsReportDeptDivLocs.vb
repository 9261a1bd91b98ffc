''' <summary>
''' Wraps a VB Collection of clsReportDeptDivLoc objects, which the constructor creates empty. Add
''' builds a new item, files it under an optional string key and returns it so the caller can fill
''' in its properties. Item, Count, Remove and Clear pass straight through to the collection, whose
''' positions start at 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLocs_NET.clsReportDeptDivLocs")>
Public Class clsReportDeptDivLocs
	
	Const mstr_MODULE_NAME As String = "clsReportDeptDivLocs"
	
	Private mcolReportDeptDivLoc As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolReportDeptDivLoc
		End Get
	End Property
	
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportDeptDivLoc

        On Error GoTo Add_Error
        Dim p_objReportDeptDivLoc As New clsReportDeptDivLoc
        ' With an empty key the item is added without a key and can only be reached by position; a
        ' key already in use makes Collection.Add raise, and control goes to Add_Error.
        If Len(vstrKey) = 0 Then
            mcolReportDeptDivLoc.Add(p_objReportDeptDivLoc)
        Else
            mcolReportDeptDivLoc.Add(p_objReportDeptDivLoc, vstrKey)
        End If
        Add = p_objReportDeptDivLoc
        p_objReportDeptDivLoc = Nothing

        Exit Function

Add_Error:
        With Err
            ' Only an error whose Source is still the bare assembly name gets this method's name;
            ' any other Source is passed on unchanged.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportDeptDivLocs.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportDeptDivLoc

        Get
            Item = mcolReportDeptDivLoc.Item(vvntIndexOrKey)
        End Get

    End Property


    Public ReadOnly Property Count() As Integer

        Get
            Count = mcolReportDeptDivLoc.Count
        End Get

    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolReportDeptDivLoc.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lintCount As Integer
        ' Removing from the last position down keeps each remaining position valid; with 3 items
        ' it removes 3, then 2, then 1.
        For lintCount = mcolReportDeptDivLoc.Count() To 1 Step -1
            mcolReportDeptDivLoc.Remove((lintCount))
        Next 

    End Sub

	Private Sub Class_Initialize_Renamed()
		
		mcolReportDeptDivLoc = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportDeptDivLoc = Nothing
	End Sub
End Class
