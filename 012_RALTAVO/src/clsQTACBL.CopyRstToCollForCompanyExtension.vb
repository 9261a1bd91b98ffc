' Copies the rows of an ADODB recordset into a new clsCompanyExtensions collection, adding one
' clsCompanyExtension per row and filling its properties from same-named columns. Database nulls
' become fixed defaults: -1 for the lng columns, False for the bln flags and 0 for the contractor
' double. The loop works on a private collection that is handed to the caller's reference only
' once the walk is over. A missing column is skipped, and any other error goes back to the caller
' with the method's name as its source. With Option Strict Off, each Variant field value is
' converted to its property type at run time.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True when the recordset has at least one row and False when it is empty. Both
    ''' outcomes still replace rcol, so the caller's collection is empty afterwards when the
    ''' recordset is empty. The recordset's cursor is left at EOF on success, so a caller wanting to
    ''' reread it must reposition it first.
    ''' </summary>
    Private Function CopyRstToCollForCompanyExtension(ByRef rst As Recordset, ByRef rcol As clsCompanyExtensions) As Boolean

        ' Every error below jumps to the handler at the end of the method. That handler decides
        ' whether to continue past the failing statement or to re-raise the error to the caller.
        On Error GoTo CopyRstToCollForCompanyExtension_Error

        ' The rows are gathered in a local collection rather than in rcol. If an error is
        ' re-raised part way through, the caller's existing collection is left as it was, because
        ' the handover further down is never reached.
        Dim rcolTemp As New clsCompanyExtensions
        ' The instance created here is only a placeholder. The first pass of the loop overwrites
        ' it with the object returned by Add, and with no rows it is just released below.
        Dim robjTemp As New clsCompanyExtension

        With rst
            ' An empty recordset reports BOF, so this test separates "no rows" from "some rows".
            ' For a non-empty recordset, MoveFirst rewinds the cursor, so the copy starts from the
            ' first row wherever the caller left it.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    ' Add appends a new member and returns it, so the properties are set on the
                    ' object the collection already holds. No separate insert is needed after the
                    ' fields are read.
                    robjTemp = rcolTemp.Add("")

                    ' A null primary key is stored as -1, so downstream code can tell a row
                    ' without a key from a real key value. For example, a row whose
                    ' lngPKCompanyExtension is null gives PKCompanyExtension = -1.
                    If IsDBNull(.Fields("lngPKCompanyExtension").Value) Then
                        robjTemp.PKCompanyExtension = -1
                    Else
                        robjTemp.PKCompanyExtension = .Fields("lngPKCompanyExtension").Value
                    End If

                    ' The company foreign key uses the same -1 sentinel when null. A company id of
                    ' -1 therefore means "not set" and does not point to a company.
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        robjTemp.FKCompany = -1
                    Else
                        robjTemp.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    ' Both automatic-pay settings fall back to -1 when null, rather than 0. This
                    ' keeps "unset" apart from a stored zero.
                    If IsDBNull(.Fields("lngAutoRepPayFreq").Value) Then
                        robjTemp.AutoRepPayFreq = -1
                    Else
                        robjTemp.AutoRepPayFreq = .Fields("lngAutoRepPayFreq").Value
                    End If

                    If IsDBNull(.Fields("lngAutoRepPayPeriod").Value) Then
                        robjTemp.AutoRepPayPeriod = -1
                    Else
                        robjTemp.AutoRepPayPeriod = .Fields("lngAutoRepPayPeriod").Value
                    End If

                    ' From here on, each bln column is a flag that turns into False when null. A
                    ' null flag and a stored False therefore cannot be told apart once copied.
                    If IsDBNull(.Fields("blnPayslip").Value) Then
                        robjTemp.Payslip = False
                    Else
                        robjTemp.Payslip = .Fields("blnPayslip").Value
                    End If

                    If IsDBNull(.Fields("blnCalculationAudit").Value) Then
                        robjTemp.CalculationAudit = False
                    Else
                        robjTemp.CalculationAudit = .Fields("blnCalculationAudit").Value
                    End If

                    If IsDBNull(.Fields("blnEeDetailedAEOs").Value) Then
                        robjTemp.EeDetailedAEOs = False
                    Else
                        robjTemp.EeDetailedAEOs = .Fields("blnEeDetailedAEOs").Value
                    End If

                    If IsDBNull(.Fields("blnEeDecBalances").Value) Then
                        robjTemp.EeDecBalances = False
                    Else
                        robjTemp.EeDecBalances = .Fields("blnEeDecBalances").Value
                    End If

                    If IsDBNull(.Fields("blnEeP11NIC").Value) Then
                        robjTemp.EeP11NIC = False
                    Else
                        robjTemp.EeP11NIC = .Fields("blnEeP11NIC").Value
                    End If

                    If IsDBNull(.Fields("blnEeP11Tax").Value) Then
                        robjTemp.EeP11Tax = False
                    Else
                        robjTemp.EeP11Tax = .Fields("blnEeP11Tax").Value
                    End If

                    If IsDBNull(.Fields("blnEeP11Combo").Value) Then
                        robjTemp.EeP11Combo = False
                    Else
                        robjTemp.EeP11Combo = .Fields("blnEeP11Combo").Value
                    End If

                    If IsDBNull(.Fields("blnEeAbsenceByDate").Value) Then
                        robjTemp.EeAbsenceByDate = False
                    Else
                        robjTemp.EeAbsenceByDate = .Fields("blnEeAbsenceByDate").Value
                    End If

                    If IsDBNull(.Fields("blnEeAbsenceByType").Value) Then
                        robjTemp.EeAbsenceByType = False
                    Else
                        robjTemp.EeAbsenceByType = .Fields("blnEeAbsenceByType").Value
                    End If

                    ' The YTD flags follow the same null-to-False rule as the flags above. Each
                    ' one is read independently of the non-YTD flag with the same stem.
                    If IsDBNull(.Fields("blnStatutoryYTD").Value) Then
                        robjTemp.StatutoryYTD = False
                    Else
                        robjTemp.StatutoryYTD = .Fields("blnStatutoryYTD").Value
                    End If

                    If IsDBNull(.Fields("blnTaxYTD").Value) Then
                        robjTemp.TaxYTD = False
                    Else
                        robjTemp.TaxYTD = .Fields("blnTaxYTD").Value
                    End If

                    If IsDBNull(.Fields("blnNIYTD").Value) Then
                        robjTemp.NIYTD = False
                    Else
                        robjTemp.NIYTD = .Fields("blnNIYTD").Value
                    End If

                    If IsDBNull(.Fields("blnStudentLoanYTD").Value) Then
                        robjTemp.StudentLoanYTD = False
                    Else
                        robjTemp.StudentLoanYTD = .Fields("blnStudentLoanYTD").Value
                    End If

                    ' A column name that is not in the recordset raises error 3265 on this kind of
                    ' line. The handler then resumes with the next statement instead of abandoning
                    ' the whole copy.
                    If IsDBNull(.Fields("blnIRRemittance").Value) Then
                        robjTemp.IRRemittance = False
                    Else
                        robjTemp.IRRemittance = .Fields("blnIRRemittance").Value
                    End If

                    If IsDBNull(.Fields("blnIRRemittanceYTD").Value) Then
                        robjTemp.IRRemittanceYTD = False
                    Else
                        robjTemp.IRRemittanceYTD = .Fields("blnIRRemittanceYTD").Value
                    End If

                    If IsDBNull(.Fields("blnAddDedAnalysis").Value) Then
                        robjTemp.AddDedAnalysis = False
                    Else
                        robjTemp.AddDedAnalysis = .Fields("blnAddDedAnalysis").Value
                    End If

                    If IsDBNull(.Fields("blnAddDedAnalysisYTD").Value) Then
                        robjTemp.AddDedAnalysisYTD = False
                    Else
                        robjTemp.AddDedAnalysisYTD = .Fields("blnAddDedAnalysisYTD").Value
                    End If

                    If IsDBNull(.Fields("blnPayrollSummary").Value) Then
                        robjTemp.PayrollSummary = False
                    Else
                        robjTemp.PayrollSummary = .Fields("blnPayrollSummary").Value
                    End If

                    If IsDBNull(.Fields("blnPayrollSummaryYTD").Value) Then
                        robjTemp.PayrollSummaryYTD = False
                    Else
                        robjTemp.PayrollSummaryYTD = .Fields("blnPayrollSummaryYTD").Value
                    End If

                    If IsDBNull(.Fields("blnCompDivDepLocTotals").Value) Then
                        robjTemp.CompDivDepLocTotals = False
                    Else
                        robjTemp.CompDivDepLocTotals = .Fields("blnCompDivDepLocTotals").Value
                    End If

                    If IsDBNull(.Fields("blnCompDivDepLocTotalsYTD").Value) Then
                        robjTemp.CompDivDepLocTotalsYTD = False
                    Else
                        robjTemp.CompDivDepLocTotalsYTD = .Fields("blnCompDivDepLocTotalsYTD").Value
                    End If

                    If IsDBNull(.Fields("blnPensionSummary").Value) Then
                        robjTemp.PensionSummary = False
                    Else
                        robjTemp.PensionSummary = .Fields("blnPensionSummary").Value
                    End If

                    If IsDBNull(.Fields("blnPensionSummaryYTD").Value) Then
                        robjTemp.PensionSummaryYTD = False
                    Else
                        robjTemp.PensionSummaryYTD = .Fields("blnPensionSummaryYTD").Value
                    End If

                    If IsDBNull(.Fields("blnPensionDetails").Value) Then
                        robjTemp.PensionDetails = False
                    Else
                        robjTemp.PensionDetails = .Fields("blnPensionDetails").Value
                    End If

                    If IsDBNull(.Fields("blnPensionDetailsYTD").Value) Then
                        robjTemp.PensionDetailsYTD = False
                    Else
                        robjTemp.PensionDetailsYTD = .Fields("blnPensionDetailsYTD").Value
                    End If

                    If IsDBNull(.Fields("blnPaymentSummary").Value) Then
                        robjTemp.PaymentSummary = False
                    Else
                        robjTemp.PaymentSummary = .Fields("blnPaymentSummary").Value
                    End If

                    If IsDBNull(.Fields("blnAbsenceByPayPeriod").Value) Then
                        robjTemp.AbsenceByPayPeriod = False
                    Else
                        robjTemp.AbsenceByPayPeriod = .Fields("blnAbsenceByPayPeriod").Value
                    End If

                    If IsDBNull(.Fields("blnAbsenceByPayPeriodYTD").Value) Then
                        robjTemp.AbsenceByPayPeriodYTD = False
                    Else
                        robjTemp.AbsenceByPayPeriodYTD = .Fields("blnAbsenceByPayPeriodYTD").Value
                    End If

                    ' The flags are not grouped into a list. Adding a new column means adding
                    ' another If block like these, plus a matching property on
                    ' clsCompanyExtension.
                    If IsDBNull(.Fields("blnCoinAnalysis").Value) Then
                        robjTemp.CoinAnalysis = False
                    Else
                        robjTemp.CoinAnalysis = .Fields("blnCoinAnalysis").Value
                    End If

                    If IsDBNull(.Fields("blnCashReceiptList").Value) Then
                        robjTemp.CashReceiptList = False
                    Else
                        robjTemp.CashReceiptList = .Fields("blnCashReceiptList").Value
                    End If

                    If IsDBNull(.Fields("blnAverageHours").Value) Then
                        robjTemp.AverageHours = False
                    Else
                        robjTemp.AverageHours = .Fields("blnAverageHours").Value
                    End If

                    If IsDBNull(.Fields("blnHolidayCredits").Value) Then
                        robjTemp.HolidayCredits = False
                    Else
                        robjTemp.HolidayCredits = .Fields("blnHolidayCredits").Value
                    End If

                    If IsDBNull(.Fields("blnDetailedHolidayCredits").Value) Then
                        robjTemp.DetailedHolidayCredits = False
                    Else
                        robjTemp.DetailedHolidayCredits = .Fields("blnDetailedHolidayCredits").Value
                    End If

                    If IsDBNull(.Fields("blnBACSAuthorisation").Value) Then
                        robjTemp.BACSAuthorisation = False
                    Else
                        robjTemp.BACSAuthorisation = .Fields("blnBACSAuthorisation").Value
                    End If

                    If IsDBNull(.Fields("blnDepartmentalCosting").Value) Then
                        robjTemp.DepartmentalCosting = False
                    Else
                        robjTemp.DepartmentalCosting = .Fields("blnDepartmentalCosting").Value
                    End If

                    If IsDBNull(.Fields("blnDepartmentalCostingTotals").Value) Then
                        robjTemp.DepartmentalCostingTotals = False
                    Else
                        robjTemp.DepartmentalCostingTotals = .Fields("blnDepartmentalCostingTotals").Value
                    End If

                    If IsDBNull(.Fields("blnEeCostReport").Value) Then
                        robjTemp.EeCostReport = False
                    Else
                        robjTemp.EeCostReport = .Fields("blnEeCostReport").Value
                    End If

                    If IsDBNull(.Fields("blnPensionYTDSummary").Value) Then
                        robjTemp.PensionYTDSummary = False
                    Else
                        robjTemp.PensionYTDSummary = .Fields("blnPensionYTDSummary").Value
                    End If

                    ' The column and property names are spelled as they appear here. Renaming
                    ' either side without the other turns this block into a missing-column case
                    ' that the error handler skips over.
                    If IsDBNull(.Fields("blnReconcilliationReport").Value) Then
                        robjTemp.ReconcilliationReport = False
                    Else
                        robjTemp.ReconcilliationReport = .Fields("blnReconcilliationReport").Value
                    End If

                    If IsDBNull(.Fields("blnPayslipSummary").Value) Then
                        robjTemp.PayslipSummary = False
                    Else
                        robjTemp.PayslipSummary = .Fields("blnPayslipSummary").Value
                    End If

                    If IsDBNull(.Fields("blnEeAddressList").Value) Then
                        robjTemp.EeAddressList = False
                    Else
                        robjTemp.EeAddressList = .Fields("blnEeAddressList").Value
                    End If

                    ' The only double column defaults to 0 rather than -1. A null ContractorUTR is
                    ' therefore indistinguishable from a stored zero.
                    If IsDBNull(.Fields("dblContractorUTR").Value) Then
                        robjTemp.ContractorUTR = 0
                    Else
                        robjTemp.ContractorUTR = .Fields("dblContractorUTR").Value
                    End If

                    ' NextCISDue and Costings go back to the -1 sentinel used for the other lng
                    ' columns.
                    If IsDBNull(.Fields("lngNextCISDue").Value) Then
                        robjTemp.NextCISDue = -1
                    Else
                        robjTemp.NextCISDue = .Fields("lngNextCISDue").Value
                    End If

                    If IsDBNull(.Fields("lngCostings").Value) Then
                        robjTemp.Costings = -1
                    Else
                        robjTemp.Costings = .Fields("lngCostings").Value
                    End If

                    ' The remaining columns are all flags again, each defaulting to False when
                    ' null.
                    If IsDBNull(.Fields("blnShowRetainedHolidayPay").Value) Then
                        robjTemp.ShowRetainedHolidayPay = False
                    Else
                        robjTemp.ShowRetainedHolidayPay = .Fields("blnShowRetainedHolidayPay").Value
                    End If

                    If IsDBNull(.Fields("blnBACSListDates").Value) Then
                        robjTemp.BACSListDates = False
                    Else
                        robjTemp.BACSListDates = .Fields("blnBACSListDates").Value
                    End If

                    If IsDBNull(.Fields("blnEmployeeList").Value) Then
                        robjTemp.EmployeeList = False
                    Else
                        robjTemp.EmployeeList = .Fields("blnEmployeeList").Value
                    End If

                    If IsDBNull(.Fields("blnChequeList").Value) Then
                        robjTemp.ChequeList = False
                    Else
                        robjTemp.ChequeList = .Fields("blnChequeList").Value
                    End If

                    If IsDBNull(.Fields("blnBACSList").Value) Then
                        robjTemp.BACSList = False
                    Else
                        robjTemp.BACSList = .Fields("blnBACSList").Value
                    End If

                    If IsDBNull(.Fields("blnEmployeeDetailList").Value) Then
                        robjTemp.EmployeeDetailList = False
                    Else
                        robjTemp.EmployeeDetailList = .Fields("blnEmployeeDetailList").Value
                    End If

                    If IsDBNull(.Fields("blnAEOSummary").Value) Then
                        robjTemp.AEOSummary = False
                    Else
                        robjTemp.AEOSummary = .Fields("blnAEOSummary").Value
                    End If

                    If IsDBNull(.Fields("blnAutopayList").Value) Then
                        robjTemp.AutopayList = False
                    Else
                        robjTemp.AutopayList = .Fields("blnAutopayList").Value
                    End If

                    ' Advancing here is what ends the loop. Without it, EOF would never become
                    ' true, and the same row would be added to the collection over and over.
                    .MoveNext()

                Loop

                ' The object is released after the loop. Dropping this local reference does not
                ' affect the members held by rcolTemp.
                robjTemp = Nothing

                ' True is set only after every row has been visited, so a re-raised error never
                ' reports success.
                CopyRstToCollForCompanyExtension = True
            Else
                ' The empty case still falls through to the handover below. The caller receives an
                ' empty collection together with False rather than keeping its old contents.
                CopyRstToCollForCompanyExtension = False
            End If
        End With

        ' Both branches of the BOF test reach this handover. The caller's ByRef variable now
        ' refers to the collection built above.
        rcol = rcolTemp
        ' Clearing the locals does not free the collection, because rcol still holds a reference
        ' to it.
        robjTemp = Nothing
        rcolTemp = Nothing
        ' Leaving here keeps normal execution from running into the error handler below.
        Exit Function

CopyRstToCollForCompanyExtension_Error:

        If Err.Number = 3265 Then 'item cannot be found in the collection corresponding to the requested name or ordinal
            ' Resume Next goes on with the statement after the one that raised the error. An
            ' absent column therefore only leaves its property unassigned, and the remaining
            ' columns and rows are still copied.
            Resume Next
        End If

        With Err
            ' When the error was raised inside this application, its source is replaced with the
            ' class and method name, so the report shows where it happened. Errors coming from ADO
            ' or other components keep their own source. The comparison ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForCompanyExtension"
            End If
            ' Re-raising keeps the original number and description and exits the method. The
            ' handover to rcol is skipped, and the function gives no result because the error goes
            ' to the caller.
            Call .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
