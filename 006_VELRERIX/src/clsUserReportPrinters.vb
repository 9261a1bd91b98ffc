''' <summary>
''' Keeps an ordered, optionally keyed list of clsUserReportPrinter settings in a
''' Microsoft.VisualBasic.Collection that the constructor creates. Add makes a new setting, stores
''' it (under the key if one is given) and returns the stored reference for the caller to fill. An
''' error, such as a duplicate key, is raised again, and its Source is set to the method name when
''' the error came from this assembly. The default Item property takes a 1-based index or a key, and
''' Clear removes items from the last index down so positions stay valid while it runs.
''' </summary>
Public Class clsUserReportPrinters
	
	Private Const mstr_MODULE_NAME As String = "clsUserReportPrinters"

	Private mcolUserReportPrinters As Collection
		
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserReportPrinters
		End Get
    End Property
	
    Public Function Add(Optional ByVal vstrKey As String = "") As clsUserReportPrinter

        On Error GoTo Add_ERR

        Dim lobjUserReportPrinter As clsUserReportPrinter
        lobjUserReportPrinter = New clsUserReportPrinter
        If Len(vstrKey) = 0 Then
            mcolUserReportPrinters.Add(lobjUserReportPrinter)
        Else
            mcolUserReportPrinters.Add(lobjUserReportPrinter, vstrKey)
        End If
        Add = lobjUserReportPrinter
        lobjUserReportPrinter = Nothing
        Exit Function

Add_ERR:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsUserReportPrinters.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserReportPrinter
        Get
            Item = mcolUserReportPrinters.Item(vvntIndexOrKey)
        End Get
    End Property
	
    Public ReadOnly Property Count() As Integer
        Get
            Count = mcolUserReportPrinters.Count
        End Get
    End Property
	
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        mcolUserReportPrinters.Remove(vvntIndexOrKey)
    End Sub
	
    Public Sub Clear()
        Dim lngCounter As Integer
		
        For lngCounter = mcolUserReportPrinters.Count To 1 Step -1
            Call mcolUserReportPrinters.Remove(lngCounter)
        Next lngCounter
    End Sub
	
    Private Sub Class_Initialize_Renamed()
        mcolUserReportPrinters = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolUserReportPrinters = Nothing
    End Sub
End Class
