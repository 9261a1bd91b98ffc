''' <summary>
''' Keeps clsReportEPSPayrollStatus objects in a VB Collection that the constructor creates, so
''' every member works straight after New. Add creates each entry and returns it for the caller to
''' populate. Entries are read back through the default Item property, either by 1-based position or
''' by key.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportEPSPayrollStatuss")>
Public Class clsReportEPSPayrollStatuss
	
	Const mstr_MODULE_NAME As String = "clsReportEPSPayrollStatuss"
	
	Private mcolReportEPSPayrollStatus As Collection
	
	''' <summary>
	''' Returns the collection itself rather than a copy, so anything changed through it, including
	''' items added without Add, shows up in Item and Count.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			    CollectionObj = mcolReportEPSPayrollStatus
		End Get
	End Property
	
    Public Function Add(Optional ByVal vstrKey As String = "") As clsReportEPSPayrollStatus

        On Error GoTo Add_Error
        Dim p_objReportEPSPayrollStatus As New clsReportEPSPayrollStatus
        If Len(vstrKey) = 0 Then
            mcolReportEPSPayrollStatus.Add(p_objReportEPSPayrollStatus)
        Else
            mcolReportEPSPayrollStatus.Add(p_objReportEPSPayrollStatus, vstrKey)
        End If
        Add = p_objReportEPSPayrollStatus
        p_objReportEPSPayrollStatus = Nothing

        Exit Function

Add_Error:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsReportEPSPayrollStatuss.Add"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
	
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportEPSPayrollStatus

        Get
            ' A position outside 1 to Count, or a key that is not present, makes the Collection
            ' raise; this property does not catch the error.
            Item = mcolReportEPSPayrollStatus.Item(vvntIndexOrKey)
        End Get

    End Property
	
    Public ReadOnly Property Count() As Integer

        Get
            Count = mcolReportEPSPayrollStatus.Count
        End Get

    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)

        ' Accepts a position or a key, as Item does; removing by position shifts every later item
        ' down by one.
        mcolReportEPSPayrollStatus.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()

        Dim lintCount As Integer
        For lintCount = mcolReportEPSPayrollStatus.Count() To 1 Step -1
            mcolReportEPSPayrollStatus.Remove((lintCount))
        Next

    End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		mcolReportEPSPayrollStatus = New Collection
		
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		Clear()
		mcolReportEPSPayrollStatus = Nothing
	End Sub
End Class
