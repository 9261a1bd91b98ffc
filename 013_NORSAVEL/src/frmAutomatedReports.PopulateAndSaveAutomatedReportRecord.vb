' Moves the automated-report settings of the current company between its CompanyExtension record
' and the check boxes and pay combos on this form. PopulateCurrentAutomatedReportRecord copies the
' record into the check boxes, or clears the form and applies SetDefaultValues when no record is
' found, and then picks a pay frequency and period. SaveData reads the record again, fills it (or
' a new object) through CopyControlsToCompanyExtensionObject, and then inserts or updates it.
' SetPayPeriodandFrequency rebuilds the pay period list from the frequency text, and the load path
' picks a period by searching whatever that list holds. The load and copy methods cover the same
' flags in the same order, so a flag added to one needs a matching block in the other. Every
' method uses On Error GoTo and passes errors on to its caller, setting its own name as the error
' source only when the source was NORSAVEL.
Imports NORSAVELPL.clsCommonConstants
Imports VELRERIX.clsCommonConstants
Imports GalneRen1718.clsCommonConstants
Imports TelreNia1718.clsCommonConstants
Imports BRASAVEL.clsCommonConstants

Partial Friend Class frmAutomatedReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the stored report choices for the current company, or resets the form when the company
    ''' has none. It then always sets the pay frequency and pay period combos, whichever branch ran.
    ''' </summary>
    Private Function PopulateCurrentAutomatedReportRecord() As Boolean
        ' Any runtime error jumps to the handler at the end, which passes it on. Controls already
        ' set before the failing step keep their new values, so the form can be left partly
        ' filled.
        On Error GoTo PopulateCurrentAutomatedReportRecord_Error
        Dim enmSuccess As Boolean
        Dim objCompanyExtensions As VELRERIX.clsCompanyExtensions
        Dim objCompanyExtension As VELRERIX.clsCompanyExtension
        ' The empty collection is passed to the lookup, and Item(1) is read only after the lookup
        ' returns True. If several records match the company key, only Item(1) is shown.
        objCompanyExtensions = New VELRERIX.clsCompanyExtensions
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtensions, "") = True Then
            objCompanyExtension = objCompanyExtensions.Item(1)
            With objCompanyExtension
                ' Each flag maps True to Checked and anything else to Unchecked, so a box loaded
                ' here never shows Indeterminate.
                If .Payslip = True Then
                    chkPayslip.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .CalculationAudit = True Then
                    chkCalculationAudit.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCalculationAudit.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' EeDetailedAEOs feeds chkDetailedAEOs, whose name drops the Employee part that
                ' the boxes below spell out.
                If .EeDetailedAEOs = True Then
                    chkDetailedAEOs.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDetailedAEOs.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' From here on, record fields with an Ee prefix drive controls named with Employee
                ' in full. For example, EeDecBalances drives chkEmployeeDecrementingBalances.
                If .EeDecBalances = True Then
                    chkEmployeeDecrementingBalances.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeDecrementingBalances.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeP11NIC = True Then
                    chkEmployeeP11sNIC.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeP11sNIC.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeP11Tax = True Then
                    chkEmployeeP11sTax.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeP11sTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeP11Combo = True Then
                    chkEmployeeP11sCombo.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeP11sCombo.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeAbsenceByDate = True Then
                    ' This control's name starts with a capital C (ChkEmployeeAbsenceByDate),
                    ' unlike its neighbours. A search that matches case on "chk" will miss it.
                    ChkEmployeeAbsenceByDate.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    ChkEmployeeAbsenceByDate.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeAbsenceByType = True Then
                    chkEmployeeAbsenceByType.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeAbsenceByType.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .StatutoryYTD = True Then
                    chkStatutoryYearToDate.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkStatutoryYearToDate.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .TaxYTD = True Then
                    chkTaxYearToDate.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkTaxYearToDate.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Record names shorten year-to-date to YTD, while control names spell it out with
                ' mixed case, as with NIYTD and chkNIYeartoDate.
                If .NIYTD = True Then
                    chkNIYeartoDate.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkNIYeartoDate.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .StudentLoanYTD = True Then
                    chkStudentLoanYeartoDate.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkStudentLoanYeartoDate.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .IRRemittance = True Then
                    chkIRRemittance.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkIRRemittance.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Many reports come as a per-period flag plus a YTD flag. Each flag has its own
                ' field and its own box, and nothing here makes one follow the other.
                If .AddDedAnalysis = True Then
                    chkAddDedAnalysis.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAddDedAnalysis.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .AddDedAnalysisYTD = True Then
                    chkAddDedAnalysisYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAddDedAnalysisYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PayrollSummary = True Then
                    chkPayrollSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPayrollSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PayrollSummaryYTD = True Then
                    chkPayrollSummaryYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPayrollSummaryYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' CompDivDepLocTotals abbreviates Company, while its control
                ' chkCompanyDivDepLocTotals does not.
                If .CompDivDepLocTotals = True Then
                    chkCompanyDivDepLocTotals.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCompanyDivDepLocTotals.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .CompDivDepLocTotalsYTD = True Then
                    chkCompanyDivDepLocTotalsYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCompanyDivDepLocTotalsYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PensionSummary = True Then
                    chkPensionSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PensionSummaryYTD = True Then
                    chkPensionSummaryYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionSummaryYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PensionDetails = True Then
                    chkPensionDetails.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionDetails.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PensionDetailsYTD = True Then
                    chkPensionDetailsYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionDetailsYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .PaymentSummary = True Then
                    chkPaymentSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPaymentSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' AbsenceByPayPeriod and its YTD partner are fields separate from EeAbsenceByDate
                ' and EeAbsenceByType, each with its own box.
                If .AbsenceByPayPeriod = True Then
                    chkAbsenceByPayPeriod.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAbsenceByPayPeriod.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .AbsenceByPayPeriodYTD = True Then
                    chkAbsenceByPayPeriodYTD.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAbsenceByPayPeriodYTD.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .CoinAnalysis = True Then
                    chkCoinAnalysis.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCoinAnalysis.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .CashReceiptList = True Then
                    chkCashReceiptList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCashReceiptList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EmployeeList = True Then
                    chkEmployeeList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .ChequeList = True Then
                    chkChequeList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkChequeList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .BACSList = True Then
                    chkBACSList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkBACSList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .AverageHours = True Then
                    chkAverageHours.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAverageHours.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .HolidayCredits = True Then
                    chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .DetailedHolidayCredits = True Then
                    chkDetailedHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDetailedHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .BACSAuthorisation = True Then
                    chkBACSAuthorisation.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkBACSAuthorisation.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .DepartmentalCosting = True Then
                    chkDepartmentalCosting.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDepartmentalCosting.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .DepartmentalCostingTotals = True Then
                    chkDepartmentalCostingTotals.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDepartmentalCostingTotals.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeCostReport = True Then
                    chkEmployeeCostReport.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeCostReport.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' PensionYTDSummary is a different field from PensionSummaryYTD above. Each has
                ' its own box, so the two are set independently.
                If .PensionYTDSummary = True Then
                    chkPensionYTDSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionYTDSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' The record property is spelled ReconcilliationReport, but the control is
                ' chkReconciliationReport. A text search on one spelling will not find the other.
                If .ReconcilliationReport = True Then
                    chkReconciliationReport.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkReconciliationReport.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' PayslipSummary drives chkPayslipsSummary, whose name has an extra s.
                If .PayslipSummary = True Then
                    chkPayslipsSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPayslipsSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EeAddressList = True Then
                    chkEmployeeAddressList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeAddressList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .EmployeeDetailList = True Then
                    chkEmployeeDetailList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkEmployeeDetailList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .AutopayList = True Then
                    chkAutopayList.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAutopayList.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If .AEOSummary = True Then
                    chkAEOSummary.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAEOSummary.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End With
        Else
            ' With no record found, the form's controls are reset and both combos are put on their
            ' first item. The frequency and period chosen below then replace those two selections,
            ' so the defaults only remain if a later step raises.
            ClearControls(Me)
            Call SetDefaultValues()
        End If
        ' The frequency is matched by item data against the company's FKLUPayFrequency key, not by
        ' list position or text. This line runs whether or not a record was found.
        cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(cboPayFrequency, gobjGlobalData.CurrentCompany.FKLUPayFrequency)
        Dim intPayPeriod As Integer
        ' With no SelectionActivity, intPayPeriod starts at 0 and is passed to
        ' GetMostPopularPayPeriodForPayFreq along with the frequency text that the combo now
        ' shows. The value intPayPeriod holds afterwards is the one searched for below.
        If SelectionActivity Is Nothing Then
            enmSuccess = GetMostPopularPayPeriodForPayFreq(cboPayFrequency.Text, intPayPeriod, modEnums.qgPayActionEnum.qgPayActionNone, 0)
        Else
            ' When SelectionActivity is set, it must be a GalneRen.Payroll.clsSelection. Any
            ' other type fails the cast, and the error is re-raised.
            intPayPeriod = CType(SelectionActivity, GalneRen.Payroll.clsSelection).intStartPayPeriod
        End If
        'Select the current pay frequency from the combobox
        'e.g. if "Monthly" selected select month 3 for example.
        Dim intIndex As Integer = GetListIndexFromValuecbo(cboPayPeriod, CStr(intPayPeriod))
        ' The search compares item text with CStr(intPayPeriod), so period 3 matches the item "3".
        ' A miss gives -1 and falls back to the first item. If the list is empty, setting index 0
        ' raises, and the handler passes the error on.
        If intIndex = -1 Then
            intIndex = 0
        End If
        cboPayPeriod.SelectedIndex = intIndex
        Exit Function
PopulateCurrentAutomatedReportRecord_Error:
        Dim objErrorCheck As ErrObject
        objErrorCheck = Err()
        ' Only an error whose source is still NORSAVEL gets this method's name. A source set
        ' deeper down is kept when the error is passed on.
        If UCase(objErrorCheck.Source) = "NORSAVEL" Then objErrorCheck.Source = "frmAutomatedReports.PopulateCurrentAutomatedReportRecord"
        ' Raise throws again with the original number and description, so the caller sees the
        ' failure with this method's name only when the source was NORSAVEL. Control never returns
        ' past this call.
        objErrorCheck.Raise(Err.Number, objErrorCheck.Source, Err.Description, Nothing, Nothing)
        objErrorCheck = Nothing
    End Function

    ''' <summary>
    ''' Puts both combos on their first item. Both must already hold items, because index 0 on an
    ''' empty combo raises and the error is passed on to the caller.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean
        On Error GoTo SetDefaultValues_Error
        cboPayFrequency.SelectedIndex = 0
        cboPayPeriod.SelectedIndex = 0
        Exit Function
SetDefaultValues_Error:
        Dim objErrorCheck As ErrObject
        objErrorCheck = Err()
        If UCase(objErrorCheck.Source) = "NORSAVEL" Then objErrorCheck.Source = "frmAutomatedReports.SetDefaultValues"
        objErrorCheck.Raise(Err.Number, objErrorCheck.Source, Err.Description, Nothing, Nothing)
        objErrorCheck = Nothing
    End Function

    ''' <summary>
    ''' Writes the form state into the object passed in, which is the same object SaveData then
    ''' inserts or updates. It returns True only after every assignment succeeds; any failure is
    ''' raised to the caller rather than returned as False.
    ''' </summary>
    Private Function CopyControlsToCompanyExtensionObject(ByRef robjCompanyExtension As VELRERIX.clsCompanyExtension) As Boolean
        On Error GoTo CopyControlsToCompanyExtensionObject_Error
        With robjCompanyExtension
            ' FKCompany is set on every save, so a new record is tied to the current company and
            ' an existing one keeps that link.
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
            ' The frequency is stored as the combo's position, for example 0 for the first item.
            ' The load path, by contrast, selects the frequency by matching item data against
            ' FKLUPayFrequency.
            .AutoRepPayFreq = cboPayFrequency.SelectedIndex
            ' The period is parsed from the visible text, so "6" stores 6. Empty or non-numeric
            ' text makes CInt raise, which ends the save before any insert or update runs.
            .AutoRepPayPeriod = CInt(cboPayPeriod.Text)
            ' Only Checked counts as True. Both Unchecked and Indeterminate store False.
            If chkPayslip.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Payslip = True
            Else
                .Payslip = False
            End If
            If chkCalculationAudit.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CalculationAudit = True
            Else
                .CalculationAudit = False
            End If
            If chkDetailedAEOs.CheckState = CheckState.Checked Then
                .EeDetailedAEOs = True
            Else
                .EeDetailedAEOs = False
            End If

            If chkEmployeeDecrementingBalances.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeDecBalances = True
            Else
                .EeDecBalances = False
            End If
            If chkEmployeeP11sNIC.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeP11NIC = True
            Else
                .EeP11NIC = False
            End If
            If chkEmployeeP11sTax.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeP11Tax = True
            Else
                .EeP11Tax = False
            End If
            If chkEmployeeP11sCombo.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeP11Combo = True
            Else
                .EeP11Combo = False
            End If
            If ChkEmployeeAbsenceByDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeAbsenceByDate = True
            Else
                .EeAbsenceByDate = False
            End If
            If chkEmployeeAbsenceByType.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeAbsenceByType = True
            Else
                .EeAbsenceByType = False
            End If
            If chkStatutoryYearToDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                .StatutoryYTD = True
            Else
                .StatutoryYTD = False
            End If
            If chkTaxYearToDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                .TaxYTD = True
            Else
                .TaxYTD = False
            End If
            If chkNIYeartoDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                .NIYTD = True
            Else
                .NIYTD = False
            End If
            If chkStudentLoanYeartoDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                .StudentLoanYTD = True
            Else
                .StudentLoanYTD = False
            End If
            If chkIRRemittance.CheckState = System.Windows.Forms.CheckState.Checked Then
                .IRRemittance = True
            Else
                .IRRemittance = False
            End If
            If chkAddDedAnalysis.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AddDedAnalysis = True
            Else
                .AddDedAnalysis = False
            End If
            If chkAddDedAnalysisYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AddDedAnalysisYTD = True
            Else
                .AddDedAnalysisYTD = False
            End If
            If chkPayrollSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PayrollSummary = True
            Else
                .PayrollSummary = False
            End If
            If chkPayrollSummaryYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PayrollSummaryYTD = True
            Else
                .PayrollSummaryYTD = False
            End If
            If chkCompanyDivDepLocTotals.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CompDivDepLocTotals = True
            Else
                .CompDivDepLocTotals = False
            End If
            If chkCompanyDivDepLocTotalsYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CompDivDepLocTotalsYTD = True
            Else
                .CompDivDepLocTotalsYTD = False
            End If
            If chkPensionSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PensionSummary = True
            Else
                .PensionSummary = False
            End If
            If chkPensionSummaryYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PensionSummaryYTD = True
            Else
                .PensionSummaryYTD = False
            End If
            If chkPensionDetails.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PensionDetails = True
            Else
                .PensionDetails = False
            End If
            If chkPensionDetailsYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PensionDetailsYTD = True
            Else
                .PensionDetailsYTD = False
            End If
            ' Every flag is assigned on both branches, so none of these values carries over from a
            ' loaded record. Only fields outside this list keep what the record already held.
            If chkPaymentSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PaymentSummary = True
            Else
                .PaymentSummary = False
            End If
            If chkAbsenceByPayPeriod.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AbsenceByPayPeriod = True
            Else
                .AbsenceByPayPeriod = False
            End If
            If chkAbsenceByPayPeriodYTD.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AbsenceByPayPeriodYTD = True
            Else
                .AbsenceByPayPeriodYTD = False
            End If
            If chkCoinAnalysis.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CoinAnalysis = True
            Else
                .CoinAnalysis = False
            End If
            If chkCashReceiptList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CashReceiptList = True
            Else
                .CashReceiptList = False
            End If
            If chkEmployeeList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EmployeeList = True
            Else
                .EmployeeList = False
            End If
            If chkChequeList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ChequeList = True
            Else
                .ChequeList = False
            End If
            If chkBACSList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .BACSList = True
            Else
                .BACSList = False
            End If
            If chkAverageHours.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AverageHours = True
            Else
                .AverageHours = False
            End If
            If chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked Then
                .HolidayCredits = True
            Else
                .HolidayCredits = False
            End If
            If chkDetailedHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked Then
                .DetailedHolidayCredits = True
            Else
                .DetailedHolidayCredits = False
            End If
            If chkBACSAuthorisation.CheckState = System.Windows.Forms.CheckState.Checked Then
                .BACSAuthorisation = True
            Else
                .BACSAuthorisation = False
            End If
            If chkDepartmentalCosting.CheckState = System.Windows.Forms.CheckState.Checked Then
                .DepartmentalCosting = True
            Else
                .DepartmentalCosting = False
            End If
            If chkDepartmentalCostingTotals.CheckState = System.Windows.Forms.CheckState.Checked Then
                .DepartmentalCostingTotals = True
            Else
                .DepartmentalCostingTotals = False
            End If
            If chkEmployeeCostReport.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeCostReport = True
            Else
                .EeCostReport = False
            End If
            If chkPensionYTDSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PensionYTDSummary = True
            Else
                .PensionYTDSummary = False
            End If
            If chkReconciliationReport.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ReconcilliationReport = True
            Else
                .ReconcilliationReport = False
            End If
            If chkPayslipsSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PayslipSummary = True
            Else
                .PayslipSummary = False
            End If
            If chkEmployeeAddressList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EeAddressList = True
            Else
                .EeAddressList = False
            End If
            If chkEmployeeDetailList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .EmployeeDetailList = True
            Else
                .EmployeeDetailList = False
            End If
            If chkAutopayList.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AutopayList = True
            Else
                .AutopayList = False
            End If
            If chkAEOSummary.CheckState = System.Windows.Forms.CheckState.Checked Then
                .AEOSummary = True
            Else
                .AEOSummary = False
            End If
        End With
        ' Returning here keeps a successful run from falling through into the error code below.
        Return True
CopyControlsToCompanyExtensionObject_Error:
        Dim objErrorCheck As ErrObject
        objErrorCheck = Err()
        If UCase(objErrorCheck.Source) = "NORSAVEL" Then objErrorCheck.Source = "frmAutomatedReports.CopyControlsToCompanyExtensionObject"
        objErrorCheck.Raise(Err.Number, objErrorCheck.Source, Err.Description, Nothing, Nothing)
        objErrorCheck = Nothing
    End Function

    ''' <summary>
    ''' Saves the form to the current company's CompanyExtension record. It inserts when no record
    ''' exists at save time, otherwise updates, and returns the result of that database call.
    ''' </summary>
    Private Function SaveData() As Boolean
        On Error GoTo SaveData_Error
        Dim objCompanyExtension As VELRERIX.clsCompanyExtension
        ' This new object is only kept when no record exists. When one is found, it is replaced by
        ' the loaded record, so fields this form does not set come from the stored record rather
        ' than from a new object.
        objCompanyExtension = New VELRERIX.clsCompanyExtension
        Dim lngCompanyPK As Integer
        lngCompanyPK = gobjGlobalData.CurrentCompany.PKCompany
        Dim blnInsert As Boolean
        'Does the Company extension record exist? If not then create it and also set blnInsert to True
        Dim objCompanyExtensions As VELRERIX.clsCompanyExtensions
        objCompanyExtensions = New VELRERIX.clsCompanyExtensions
        ' The same lookup as the load path. Running it again here means the insert-or-update
        ' choice reflects the table at save time.
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtensions, "") = True Then
            objCompanyExtension = objCompanyExtensions.Item(1)
            blnInsert = False
        Else
            blnInsert = True
        End If
        ' If copying raises, the error goes to SaveData's handler and neither the insert nor the
        ' update runs.
        If CopyControlsToCompanyExtensionObject(objCompanyExtension) Then
            If blnInsert Then
                SaveData = gobjVELRERIX.TorteTecInsertEntity("companyextension", objCompanyExtension, -1)
            Else
                ' An update goes through the object loaded above, so the record's identity comes
                ' from the load rather than from the form.
                SaveData = gobjVELRERIX.TorteTecUpdateEntity("companyextension", objCompanyExtension)
            End If
        End If
        objCompanyExtension = Nothing
        Exit Function
SaveData_Error:
        Dim objErrorCheck As ErrObject
        objErrorCheck = Err()
        If UCase(objErrorCheck.Source) = "NORSAVEL" Then objErrorCheck.Source = "frmAutomatedReports.SaveData"
        objErrorCheck.Raise(Err.Number, objErrorCheck.Source, Err.Description, Nothing, Nothing)
        objErrorCheck = Nothing
    End Function

    ''' <summary>
    ''' Rebuilds the pay period list for the frequency currently shown in cboPayFrequency, then
    ''' selects the entry nearest the given period. The result is set to True at the start, so the
    ''' method returns True unless an error is raised and passed on.
    ''' </summary>
    Private Function SetPayPeriodandFrequency(ByVal vlngPayAction As modEnums.qgPayActionEnum, ByVal vlngMostPopularPayPeriod As Integer) As Boolean
        On Error GoTo SetPayPeriodandFrequency_Error
        SetPayPeriodandFrequency = True
        Dim intPayFreqInYear As Integer
        Dim intPerIncrement As Integer
        Dim intPayPeriod As Integer
        Dim intCurrentIndex As Integer
        Dim strPayFreqName As String
        ' UCase makes the match ignore case. Monthly lists 1 to 12 (12 items), Weekly 1 to 53 (53
        ' items), 2-weekly 2, 4, … 54 (27 items), and 4-weekly 4, 8, … 56 (14 items).
        Select Case UCase(cboPayFrequency.Text)
            Case "MONTHLY"
                intPayPeriod = 1
                intPayFreqInYear = 12
                intPerIncrement = 1
                strPayFreqName = "Monthly"
            Case "WEEKLY"
                intPayPeriod = 1
                intPayFreqInYear = 53
                intPerIncrement = 1
                strPayFreqName = "Weekly"
            Case "2-WEEKLY"
                intPayPeriod = 2
                intPayFreqInYear = 54
                intPerIncrement = 2
                strPayFreqName = "2-weekly"
            Case "4-WEEKLY"
                intPayPeriod = 4
                intPayFreqInYear = 56
                intPerIncrement = 4
                strPayFreqName = "4-weekly"
        End Select
        Dim intLoop As Integer
        ' Clearing first leaves only the current frequency's entries in the list. Any earlier
        ' selection is lost here and is set again below.
        cboPayPeriod.Items.Clear()
        ' Each value is added as text, which is what the load path's search by CStr of the period
        ' compares against.
        For intLoop = intPayPeriod To intPayFreqInYear Step intPerIncrement
            cboPayPeriod.Items.Add(CStr(intLoop))
        Next
        Dim intCurrentPayPeriod As Integer
        'Select the current Pay Period
        intCurrentPayPeriod = vlngMostPopularPayPeriod
        ' The period is divided by the step to get a one-based position, and CInt rounds halves to
        ' the nearest even number. For 2-weekly, period 6 gives 3 and item "6"; period 5 gives
        ' 2.5, which rounds to 2, giving item "4"; period 7 gives 3.5, which rounds to 4, giving
        ' item "8".
        intCurrentIndex = CInt(intCurrentPayPeriod / intPerIncrement)
        ' The cap compares against the frequency's upper bound value, not the item count. For
        ' Monthly, period 13 gives 13, which is capped to 11, so index 10 and item "11" are
        ' selected.
        If intCurrentIndex > intPayFreqInYear Then
            intCurrentIndex = intPayFreqInYear - 1
        End If
        ' Subtracting 1 turns the one-based position into a list index. A position of 0 gives -1,
        ' which clears the selection rather than raising.
        cboPayPeriod.SelectedIndex = (intCurrentIndex - 1)
        'Make sure PayPeriod is currently initialised to something
        'when form is first opened
        If cboPayPeriod.SelectedIndex = -1 Then
            ' Period 0, or period 1 under 2-weekly (0.5 rounds to 0), reaches -1 above and lands
            ' on the first item here.
            cboPayPeriod.SelectedIndex = 0
        End If
        Exit Function
SetPayPeriodandFrequency_Error:
        Dim objErrorCheck As ErrObject
        objErrorCheck = Err()
        ' The same re-raise rule as the other handlers: the source is renamed only when it was
        ' NORSAVEL, and the error always goes back to the caller.
        If UCase(objErrorCheck.Source) = "NORSAVEL" Then objErrorCheck.Source = "frmAutomatedReports.SetPayPeriodandFrequency"
        objErrorCheck.Raise(Err.Number, objErrorCheck.Source, Err.Description, Nothing, Nothing)
        objErrorCheck = Nothing
    End Function
End Class
