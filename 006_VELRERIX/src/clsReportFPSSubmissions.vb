''' <summary>
''' Manages clsReportFPSSubmission objects in a VB Collection built in the constructor. Add makes
''' and stores each one, optionally under a string key, and returns it. Item, Count and Remove read
''' or change that same collection, and Clear empties it from the end. Class_Terminate_Renamed
''' clears the list and then drops the collection reference.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportFPSSubmissions")>
Public Class clsReportFPSSubmissions
	
	Const mstr_MODULE_NAME As String = "clsReportFPSSubmissions"
	
	Private mcolReportFPSSubmission As Collection
	
	Public ReadOnly Property CollectionObj() As Collection
		Get
			    CollectionObj = mcolReportFPSSubmission
		End Get
	End Property
	
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportFPSSubmission

        On Error GoTo Add_Error
        Dim p_objReportFPSSubmission As New clsReportFPSSubmission
        ' Len of the default "" is 0, so the item is stored without a key; keys must be unique,
        ' and a repeated key sends control to Add_Error.
        If Len(vstrKey) = 0 Then
            mcolReportFPSSubmission.Add(p_objReportFPSSubmission)
        Else
            mcolReportFPSSubmission.Add(p_objReportFPSSubmission, vstrKey)
        End If
        Add = p_objReportFPSSubmission
        ' Clearing the local only releases this variable; the collection and the function result
        ' still refer to the new object.
        p_objReportFPSSubmission = Nothing

        Exit Function

Add_Error:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportFPSSubmissions.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
	
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportFPSSubmission

        Get
            Item = mcolReportFPSSubmission.Item(vvntIndexOrKey)
        End Get

    End Property
	
    Public ReadOnly Property Count() As Integer

        Get
            Count = mcolReportFPSSubmission.Count
        End Get

    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolReportFPSSubmission.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lintCount As Integer
        ' Counting down from Count to 1 means each Remove takes the current last item, so no entry
        ' is skipped as positions close up.
        For lintCount = mcolReportFPSSubmission.Count() To 1 Step -1
            mcolReportFPSSubmission.Remove((lintCount))
        Next

    End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolReportFPSSubmission = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportFPSSubmission = Nothing
	End Sub
End Class
