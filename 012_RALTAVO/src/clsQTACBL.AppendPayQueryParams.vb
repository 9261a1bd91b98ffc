' Copies the fields of a pay record into input parameters on an existing ADODB command, so that
' command can later run with the record's values. The single function walks the record in a fixed
' order and appends one parameter per field, choosing an ADO type code to match the field:
' integers, doubles, booleans, dates, or length-bounded strings. String fields that are Nothing
' are replaced with an empty string on the record itself before they are bound. Any failure is
' raised again to the caller with the source renamed, so the function either returns True or
' throws.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class clsQTACBL

    ''' <summary>
    ''' The command must already exist, and the caller sets its text and executes it. The function
    ''' only adds to the Parameters collection and never clears it, so calling it twice on the same
    ''' command appends a second full set after the first. The reference is never reassigned, so
    ''' ByRef changes nothing here. vobjPay supplies every value and is also written to when one of
    ''' its string properties is Nothing.
    ''' </summary>
    Private Function AppendPayQueryParams(ByRef rcmdTorteTec As Command, vobjPay As clsPay) As Boolean
        ' Any error from CreateParameter or Append jumps to ERROR_HANDLER, and the parameters
        ' already appended stay on the command, leaving its collection partly filled.
        On Error GoTo ERROR_HANDLER
        With rcmdTorteTec
            ' Add the required pay parameers
            .Parameters.Append(.CreateParameter("lngFKEmployee:", 3, 1, , vobjPay.FKEmployee))
            ' The append order sets each parameter's index. With a provider that binds by position
            ' rather than by name, this order must match the placeholders in the command text, and
            ' inserting, removing or moving one line shifts every parameter after it.
            .Parameters.Append(.CreateParameter("lngFKDivision:", 3, 1, , vobjPay.FKDivision))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", 3, 1, , vobjPay.FKDepartment))
            .Parameters.Append(.CreateParameter("lngFKLocation:", 3, 1, , vobjPay.FKLocation))
            .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", 3, 1, , vobjPay.FKLUTaxYear))
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", 3, 1, , vobjPay.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", 3, 1, , vobjPay.FKLUNICode))
            .Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", 3, 1, , vobjPay.FKLUPaymentMethod))
            ' Type 11 is adBoolean, and the same code is used for every flag below.
            .Parameters.Append(.CreateParameter("blnQPayMode:", 11, 1, , vobjPay.QPayMode))
            .Parameters.Append(.CreateParameter("lngTaxWM:", 3, 1, , vobjPay.TaxWM))
            .Parameters.Append(.CreateParameter("lngPayWM:", 3, 1, , vobjPay.PayWM))
            ' Type 7 is adDate, and every date field in this list uses it.
            .Parameters.Append(.CreateParameter("dtmPayDate:", 7, 1, , vobjPay.PayDate))
            ' The empty string is written back to the caller's record, not just used for binding,
            ' so after this call vobjPay.TaxCode reads "" instead of Nothing.
            If vobjPay.TaxCode Is Nothing Then vobjPay.TaxCode = ""
            ' Type 200 is adVarChar. The size argument, 8 here, declares the parameter's maximum
            ' length in characters. The other string parameters below follow the same pattern with
            ' sizes 1, 50 and 4.
            .Parameters.Append(.CreateParameter("strTaxCode:", 200, 1, 8, vobjPay.TaxCode))
            .Parameters.Append(.CreateParameter("blnCumulativeTaxBasis:", 11, 1, , vobjPay.CumulativeTaxBasis))
            .Parameters.Append(.CreateParameter("blnDirector:", 11, 1, , vobjPay.Director))
            .Parameters.Append(.CreateParameter("dtmDirectorDate:", 7, 1, , vobjPay.DirectorDate))
            ' Type 5 is adDouble, used for every fractional value in this list. These values are
            ' sent as binary floating point, not as fixed decimals.
            .Parameters.Append(.CreateParameter("dblBFNIEarnings:", 5, 1, , vobjPay.BFNIEarnings))
            .Parameters.Append(.CreateParameter("dblBFNIGrs:", 5, 1, , vobjPay.BFNIGrs))
            .Parameters.Append(.CreateParameter("dblBFSSP:", 5, 1, , vobjPay.BFSSP))
            .Parameters.Append(.CreateParameter("dblBFSMP:", 5, 1, , vobjPay.BFSMP))
            .Parameters.Append(.CreateParameter("dblBFSPP:", 5, 1, , vobjPay.BFSPP))
            .Parameters.Append(.CreateParameter("dblBFSAP:", 5, 1, , vobjPay.BFSAP))
            .Parameters.Append(.CreateParameter("dblBFSLoan:", 5, 1, , vobjPay.BFSLoan))
            .Parameters.Append(.CreateParameter("dblBFWFTC:", 5, 1, , vobjPay.BFWFTC))
            .Parameters.Append(.CreateParameter("dblP45GP:", 5, 1, , vobjPay.P45GP))
            .Parameters.Append(.CreateParameter("dblP45Tax:", 5, 1, , vobjPay.P45Tax))
            .Parameters.Append(.CreateParameter("dblBFGP:", 5, 1, , vobjPay.BFGP))
            .Parameters.Append(.CreateParameter("dblBFTax:", 5, 1, , vobjPay.BFTax))
            .Parameters.Append(.CreateParameter("dblBFKTax:", 5, 1, , vobjPay.BFKTax))
            .Parameters.Append(.CreateParameter("dblBFRound:", 5, 1, , vobjPay.BFRound))
            .Parameters.Append(.CreateParameter("dblBFHolsTaken:", 5, 1, , vobjPay.BFHolsTaken))
            .Parameters.Append(.CreateParameter("dblBasicHrs:", 5, 1, , vobjPay.BasicHrs))
            .Parameters.Append(.CreateParameter("dblBasicRate:", 5, 1, , vobjPay.BasicRate))
            .Parameters.Append(.CreateParameter("dblBasicPay:", 5, 1, , vobjPay.BasicPay))

            'pro - rata fields
            .Parameters.Append(.CreateParameter("dblProRataDaysWorked:", 5, 1, , vobjPay.ProRataDaysWorked))
            ' The two day counts are passed separately and no ratio is formed here. For example,
            ' 10 and 20 go in as two values, so a zero in the second cannot cause a division error
            ' in this function.
            .Parameters.Append(.CreateParameter("dblProRataDaysInPeriod:", 5, 1, , vobjPay.ProRataDaysInPeriod))

            'SSP Fields
            .Parameters.Append(.CreateParameter("lngSSPDays:", 3, 1, , vobjPay.SSPDays))
            .Parameters.Append(.CreateParameter("dblSSPAmount:", 5, 1, , vobjPay.SSPAmount))
            .Parameters.Append(.CreateParameter("lngSSPStdDays:", 3, 1, , vobjPay.SSPStdDays))
            .Parameters.Append(.CreateParameter("lngSSPBasicAdj:", 3, 1, , vobjPay.SSPBasicAdj))
            .Parameters.Append(.CreateParameter("dblSSP:", 5, 1, , vobjPay.SSP))

            'SMP field
            .Parameters.Append(.CreateParameter("dblSMP:", 5, 1, , vobjPay.SMP))

            'SPP Fields
            .Parameters.Append(.CreateParameter("dblSPP:", 5, 1, , vobjPay.SPP))

            'SAP Field
            .Parameters.Append(.CreateParameter("dblSAP:", 5, 1, , vobjPay.SAP))

            'Reclaim Fields
            .Parameters.Append(.CreateParameter("dblSMPReclaim:", 5, 1, , vobjPay.SMPReclaim))
            ' From here the list is no longer grouped by the section comments; the order still has
            ' to be kept exactly as written.
            .Parameters.Append(.CreateParameter("dblHolDays:", 5, 1, , vobjPay.HolDays))
            .Parameters.Append(.CreateParameter("blnCalculateStudentLoan:", 11, 1, , vobjPay.CalculateStudentLoan))
            .Parameters.Append(.CreateParameter("dblSLoanDedn:", 5, 1, , vobjPay.SLoanDedn))
            .Parameters.Append(.CreateParameter("dblNICars:", 5, 1, , vobjPay.NICars))
            .Parameters.Append(.CreateParameter("dblTaxGrs:", 5, 1, , vobjPay.TaxGrs))
            .Parameters.Append(.CreateParameter("dblNIEE:", 5, 1, , vobjPay.NIEE))
            .Parameters.Append(.CreateParameter("dblNIER:", 5, 1, , vobjPay.NIER))
            .Parameters.Append(.CreateParameter("dblNITotal:", 5, 1, , vobjPay.NITotal))
            .Parameters.Append(.CreateParameter("dblNIEeRebate:", 5, 1, , vobjPay.NIEeRebate))
            .Parameters.Append(.CreateParameter("dblNIErRebate:", 5, 1, , vobjPay.NIErRebate))
            .Parameters.Append(.CreateParameter("dblTax:", 5, 1, , vobjPay.Tax))
            .Parameters.Append(.CreateParameter("dblNIEeRefund:", 5, 1, , vobjPay.NIEeRefund))
            .Parameters.Append(.CreateParameter("dblNIErRefund:", 5, 1, , vobjPay.NIErRefund))
            If vobjPay.NIRefundNICode Is Nothing Then vobjPay.NIRefundNICode = ""
            ' Size 1 means this code holds a single character at most; the Nothing check above it
            ' writes "" back to the record, as for TaxCode.
            .Parameters.Append(.CreateParameter("strNIRefundNICode:", 200, 1, 1, vobjPay.NIRefundNICode))
            .Parameters.Append(.CreateParameter("dblNetPay:", 5, 1, , vobjPay.NetPay))
            .Parameters.Append(.CreateParameter("dblPayForPeriod:", 5, 1, , vobjPay.PayForPeriod))
            .Parameters.Append(.CreateParameter("dblPayCF:", 5, 1, , vobjPay.PayCF))
            .Parameters.Append(.CreateParameter("lngCFPeriods:", 3, 1, , vobjPay.CFPeriods))
            .Parameters.Append(.CreateParameter("dblKTaxUnpaid:", 5, 1, , vobjPay.KTaxUnpaid))
            .Parameters.Append(.CreateParameter("dblGrossPay:", 5, 1, , vobjPay.GrossPay))
            .Parameters.Append(.CreateParameter("dblTaxCredits:", 5, 1, , vobjPay.TaxCredits))
            .Parameters.Append(.CreateParameter("dblPensionDeductions:", 5, 1, , vobjPay.PensionDeductions))
            .Parameters.Append(.CreateParameter("dblOtherDeductions:", 5, 1, , vobjPay.OtherDeductions))
            .Parameters.Append(.CreateParameter("dblCFRound:", 5, 1, , vobjPay.CFRound))
            .Parameters.Append(.CreateParameter("lngNoWksPay:", 3, 1, , vobjPay.NoWksPay))
            .Parameters.Append(.CreateParameter("blnGrossToNet:", 11, 1, , vobjPay.GrossToNet))
            .Parameters.Append(.CreateParameter("blnExactNICMethod:", 11, 1, , vobjPay.ExactNICMethod))
            ' The status and the three links that follow are plain type 3 integers. Nothing here
            ' checks that a linked value refers to an existing row.
            .Parameters.Append(.CreateParameter("lngPayStatus:", 3, 1, , vobjPay.PayStatus))
            .Parameters.Append(.CreateParameter("lngFKPayBackProcessFirst:", 3, 1, , vobjPay.FKPayBackProcessFirst))
            .Parameters.Append(.CreateParameter("lngFKPayBackProcessPrevious:", 3, 1, , vobjPay.FKPayBackProcessPrevious))
            .Parameters.Append(.CreateParameter("lngFKPayBackProcessNext:", 3, 1, , vobjPay.FKPayBackProcessNext))
            .Parameters.Append(.CreateParameter("dtmCreationDate:", 7, 1, , vobjPay.CreationDate))
            .Parameters.Append(.CreateParameter("blnPrintAssistantRecord:", 11, 1, , vobjPay.PrintAssistantRecord))
            .Parameters.Append(.CreateParameter("dblSPPReclaim:", 5, 1, , vobjPay.SPPReclaim))
            .Parameters.Append(.CreateParameter("dblSAPReclaim:", 5, 1, , vobjPay.SAPReclaim))
            .Parameters.Append(.CreateParameter("dblHolidayPayCredits:", 5, 1, , vobjPay.HolidayPayCredits))
            .Parameters.Append(.CreateParameter("blnReportsIgnore:", 11, 1, , vobjPay.ReportsIgnore))
            .Parameters.Append(.CreateParameter("dblCFHolsTaken:", 5, 1, , vobjPay.CFHolsTaken))
            .Parameters.Append(.CreateParameter("dblHolAllowance:", 5, 1, , vobjPay.HolAllowance))
            .Parameters.Append(.CreateParameter("blnHolidayHours:", 11, 1, , vobjPay.HolidayHours))

            'CTF
            .Parameters.Append(.CreateParameter("dblCFTotalFreePayTD:", 5, 1, , vobjPay.CFTotalFreePayTD))
            .Parameters.Append(.CreateParameter("dblCFTotalTaxablePayTD:", 5, 1, , vobjPay.CFTotalTaxablePayTD))
            .Parameters.Append(.CreateParameter("dblBFTaxGrs:", 5, 1, , vobjPay.BFTaxGrs))

            'NI Recalculated from Period
            .Parameters.Append(.CreateParameter("lngNIRecalcFromPeriod:", 3, 1, , vobjPay.NIRecalcFromPeriod))

            'Reports
            .Parameters.Append(.CreateParameter("blnPayslipPrinted:", 11, 1, , vobjPay.PayslipPrinted))
            .Parameters.Append(.CreateParameter("blnP11NIPrinted:", 11, 1, , vobjPay.P11NIPrinted))
            .Parameters.Append(.CreateParameter("blnP11TaxPrinted:", 11, 1, , vobjPay.P11TaxPrinted))
            .Parameters.Append(.CreateParameter("blnP11ComboPrinted:", 11, 1, , vobjPay.P11ComboPrinted))
            .Parameters.Append(.CreateParameter("blnP45Printed:", 11, 1, , vobjPay.P45Printed))
            .Parameters.Append(.CreateParameter("blnFinalPayment:", 11, 1, , vobjPay.FinalPayment))
            If vobjPay.PayslipMessage Is Nothing Then vobjPay.PayslipMessage = ""
            ' The message may be up to 50 characters. Like the other strings, it is reset to "" on
            ' the record when Nothing.
            .Parameters.Append(.CreateParameter("strPayslipMessage:", 200, 1, 50, vobjPay.PayslipMessage))
            .Parameters.Append(.CreateParameter("lngChequeNumber:", 3, 1, , vobjPay.ChequeNumber))

            'BF and CFE Gross PAy
            .Parameters.Append(.CreateParameter("dblBFGrossPay:", 5, 1, , vobjPay.BFGrossPay))
            .Parameters.Append(.CreateParameter("dblCFGrossPay:", 5, 1, , vobjPay.CFGrossPay))

            'OSPP fields
            .Parameters.Append(.CreateParameter("dblOSPP:", 5, 1, , vobjPay.OSPP))
            .Parameters.Append(.CreateParameter("dblOSPPReclaim:", 5, 1, , vobjPay.OSPPReclaim))
            .Parameters.Append(.CreateParameter("dblBFOSPP:", 5, 1, , vobjPay.BFOSPP))

            'Weekly Director
            .Parameters.Append(.CreateParameter("blnDirectorsNIApplied:", 11, 1, , vobjPay.DirectorsNIApplied))

            'RTI Fields
            .Parameters.Append(.CreateParameter("lngFKRTILog:", 3, 1, , vobjPay.FKRTILog))
            If vobjPay.BACSReference Is Nothing Then vobjPay.BACSReference = ""
            ' The reference is bound with a declared length of 4 characters, after the same
            ' Nothing-to-empty replacement on the record.
            .Parameters.Append(.CreateParameter("strBACSReference:", 200, 1, 4, vobjPay.BACSReference))

            'Auto Enrolment Data
            .Parameters.Append(.CreateParameter("dblQEPRP:", 5, 1, , vobjPay.QEPRP))
            .Parameters.Append(.CreateParameter("dblDedTaxNIC:", 5, 1, , vobjPay.DedTaxNIC))
            .Parameters.Append(.CreateParameter("dblDedNoTaxNIC:", 5, 1, , vobjPay.DedNoTaxNIC))
            .Parameters.Append(.CreateParameter("dblDedTaxNoNIC:", 5, 1, , vobjPay.DedTaxNoNIC))
            .Parameters.Append(.CreateParameter("dblDedNoTaxNoNIC:", 5, 1, , vobjPay.DedNoTaxNoNIC))

            'Foreign Tax Fields
            .Parameters.Append(.CreateParameter("dblUKlessForiegnTaxDeduction:", 5, 1, , vobjPay.UKlessForiegnTaxDeduction))
            .Parameters.Append(.CreateParameter("blnForiegnTaxDeduction:", 11, 1, , vobjPay.ForiegnTaxDeduction))
            .Parameters.Append(.CreateParameter("dblBFUKlessForiegnTaxDeduction:", 5, 1, , vobjPay.BFUKlessForiegnTaxDeduction))
            .Parameters.Append(.CreateParameter("dblBFForeignTax:", 5, 1, , vobjPay.BFForeignTax))

            'QPP Flags
            .Parameters.Append(.CreateParameter("dblQualifyingEarnings:", 5, 1, , vobjPay.QualifyingEarnings))
            ' These reason values go in as type 3 integers, so each must convert to a 32-bit
            ' integer when bound.
            .Parameters.Append(.CreateParameter("lngLateSubmissionReason:", 3, 1, , vobjPay.LateSubmissionReason))
            .Parameters.Append(.CreateParameter("lngAEContZeroReason:", 3, 1, , vobjPay.AEContZeroReason))

            'NIC Saving Month
            .Parameters.Append(.CreateParameter("dblErNICSaving:", 5, 1, , vobjPay.ErNICSaving))
            .Parameters.Append(.CreateParameter("dblErNICReinvestment:", 5, 1, , vobjPay.ErNICReinvestment))

            'Leaver
            .Parameters.Append(.CreateParameter("blnStarterInPeriod:", 11, 1, , vobjPay.StarterInPeriod))
            .Parameters.Append(.CreateParameter("blnLeaverInPeriod:", 11, 1, , vobjPay.LeaverInPeriod))

            'PRP Dates
            .Parameters.Append(.CreateParameter("dtmPRPStartDate:", 7, 1, , vobjPay.PRPStartDate))
            .Parameters.Append(.CreateParameter("dtmPRPEndDate:", 7, 1, , vobjPay.PRPEndDate))

            'Shared PL and Reclaim
            .Parameters.Append(.CreateParameter("dblSharedPL:", 5, 1, , vobjPay.SharedPL))
            .Parameters.Append(.CreateParameter("dblBFSharedPL:", 5, 1, , vobjPay.BFSharedPL))
            .Parameters.Append(.CreateParameter("dblSharedPLReclaim:", 5, 1, , vobjPay.SharedPLReclaim))

            'Portal Email Date
            .Parameters.Append(.CreateParameter("dtmDatePayslipEmailed:", 7, 1, , vobjPay.DatePayslipEmailed))

            'WPK Change 01EN

            .Parameters.Append(.CreateParameter("lngWPKPay:", 3, 1, , vobjPay.WPKPay))
            ' The enm-prefixed values are all sent as type 3, whatever their declared type, so
            ' each must convert to a 32-bit integer.
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", 3, 1, , vobjPay.enmPortalRowStatus))

            'Pension Contributions Auto Import Flags

            .Parameters.Append(.CreateParameter("dtmUpdateContributionSubmissionsSent:", 7, 1, , vobjPay.UpdateContributionSubmissionsSent))
            .Parameters.Append(.CreateParameter("lngenmPRPDefinition:", 3, 1, , vobjPay.enmPRPDefinition))
            .Parameters.Append(.CreateParameter("dblPensionablePay:", 5, 1, , vobjPay.PensionablePay))
            .Parameters.Append(.CreateParameter("lngenmContributionSubmissionMethod:", 3, 1, , vobjPay.enmContributionSubmissionMethod))
            .Parameters.Append(.CreateParameter("lngenmContributionSubmissionStatus:", 3, 1, , vobjPay.enmContributionSubmissionStatus))
            ' These W-prefixed values are also type 3 integers and are bound as they stand, with
            ' no range or existence check.
            .Parameters.Append(.CreateParameter("lngWFKEmployee:", 3, 1, , vobjPay.WFKEmployee))
            .Parameters.Append(.CreateParameter("lngenmInvoiceStatus:", 3, 1, , vobjPay.enmInvoiceStatus))

            ' This is the last parameter. Adding new fields after it leaves every earlier index
            ' unchanged, which matters for position-bound commands.
            .Parameters.Append(.CreateParameter("lngWFKPortalRegistration:", 3, 1, , vobjPay.WFKPortalRegistration))

        End With
        ' Return exits before the handler label is reached. The function never returns False, so a
        ' caller's test of the result passes whenever the call returns at all.
        Return True


' Reached only through the On Error jump, with the command holding whatever parameters were
' appended before the failure.
ERROR_HANDLER:
        With Err()
            ' An error raised inside this assembly carries the assembly name as its source.
            ' Replacing it with the class and method name tells the caller where it failed, while
            ' a source set by ADO or another component is kept.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendPayQueryParams"
            ' Raises the error again with its original number and description, so the caller's own
            ' handler sees the same error.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function




End Class
