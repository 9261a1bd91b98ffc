Partial Module modReports
    ''' <summary>
    ''' Built only in NORSAVEL's reference-only stage (EvlaLioStage in NORSAVEL.vbproj), which EvlaLio builds
    ''' against and which is never shipped: it leaves out modReports.RunReportDll.vb and .GenerateInvoiceReport.vb, the calls into EvlaLio, so
    ''' their callers find RunReportDll and GenerateInvoiceReport here.
    ''' </summary>
    Public Function RunReportDll(ByVal vlngReportId As Long, ByRef rdsDatset As DataSet, ByVal vblnGlobalReport As Boolean, Optional ByVal objSelection As GalneRen.Payroll.clsSelectionActivity = Nothing) As Boolean
    End Function
    Public Function GenerateInvoiceReport(ByVal vlngPKInvoice As Integer, ByVal venmReportAction As GalneRen.Reports.Enums.ReportAction, ByVal rlsMessage As Generic.List(Of GalneRen.Generic.clsMessage)) As Object
    End Function
End Module
