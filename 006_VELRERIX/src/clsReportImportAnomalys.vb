''' <summary>
''' Collects clsReportImportAnomaly objects in a VB Collection created by the constructor, so the
''' list starts empty but usable. Add acts as the factory: it makes a blank entry, stores it under
''' an optional unique key and hands it back to be filled in. Item and Remove accept either a
''' 1-based position or a key, Count reports the size, and Clear removes every entry.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportImportAnomalys_NET.clsReportImportAnomalys")>
Public Class clsReportImportAnomalys
	
	Const mstr_MODULE_NAME As String = "clsReportImportAnomalys"
	
    Private mcolReportImportAnomaly As Collection

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolReportImportAnomaly
        End Get
    End Property

    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportImportAnomaly

        On Error GoTo Add_Error
        Dim p_objReportImportAnomaly As New clsReportImportAnomaly
        If Len(vstrKey) = 0 Then
            mcolReportImportAnomaly.Add(p_objReportImportAnomaly)
        Else
            mcolReportImportAnomaly.Add(p_objReportImportAnomaly, vstrKey)
        End If
        Add = p_objReportImportAnomaly
        p_objReportImportAnomaly = Nothing

        Exit Function

' On failure the original error number and description are raised again, so the caller sees the
' Collection's own error, with Source changed to this method only if it was the bare assembly
' name.
Add_Error:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportImportAnomalys.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
	
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportImportAnomaly

        Get
            Item = mcolReportImportAnomaly.Item(vvntIndexOrKey)
        End Get

    End Property

    Public ReadOnly Property Count() As Integer

        Get
            Count = mcolReportImportAnomaly.Count
        End Get

    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        mcolReportImportAnomaly.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lintCount As Integer
        ' Stepping backward keeps every position below the one just removed unchanged, so the loop
        ' finishes with the collection empty.
        For lintCount = mcolReportImportAnomaly.Count() To 1 Step -1
            mcolReportImportAnomaly.Remove((lintCount))
        Next

    End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolReportImportAnomaly = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportImportAnomaly = Nothing
	End Sub
End Class
