Partial Module modReports
    ''' <summary>
    ''' Built only in NORSAVEL's reference-only stage (EvlaLioStage in NORSAVEL.vbproj), which EvlaLio builds
    ''' against and which is never shipped: it leaves out modReports.50.vb, the call into EvlaLio, so its
    ''' callers find RunReportDll here.
    ''' </summary>
    Public Function RunReportDll(ByVal vlngReportId As Long, ByRef rdsDatset As DataSet, ByVal vblnGlobalReport As Boolean, Optional ByVal objSelection As GalneRen.Payroll.clsSelectionActivity = Nothing) As Boolean
    End Function
End Module
