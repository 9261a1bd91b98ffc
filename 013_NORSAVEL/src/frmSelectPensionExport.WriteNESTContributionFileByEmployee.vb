' Exports a CSV contribution file for one pay frequency and a range of tax periods. The code first
' fixes the period-wide values: the scheme reference, the pay reference period end and a pay date.
' It then walks every employee of the current company. For each employee whose frequency matches,
' it writes a period line, reads AE pension membership and pays, and may add a detail line. A
' trailer holding the count of detail lines closes the file. The global pay frequency is switched
' only while the end period's pay date is read, then put back.
Imports VELRERIX
Imports System.Reflection
Imports ADODB
Imports System
Imports System.IO

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the trailer is written and the file is closed. On any exception it closes
    ''' the writer, shows the error and returns the Boolean default, False. vintStartPeriod and
    ''' vintEndPeriod are matched inclusively against each pay's TaxWM.
    ''' </summary>
    Private Function WriteNESTContributionFileGroupedByEmployee(ByVal vstrFile As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer, ByVal vlngFKLUPayFrequency As Integer) As Boolean

        ' Set per employee when any AE fund's beneficiary type is exactly "NEST"; together with
        ' blnHasPensionInPeriod or blnHasProcessedStarter it gates the detail line.
        Dim blnHasNESTPension As Boolean

        Dim strLine As String = ""
        Dim strTranType As String = ""
        Dim strScheme As String = ""
        Dim strSubmissionDate As String = ""
        Dim strPayrollPeriod As String = ""
        Dim strPayMethod As String = ""
        Dim strPayDate As String = ""
        Dim strFKLUPayFrequency As String = ""
        Dim strPayrollRefChangeDate As String = ""
        Dim strTerminationDate As String = ""
        Dim strUNPAID_LEAVE_DAY_END As String = ""
        Dim strDetailLine As String = ""
        Dim strSurName As String = ""
        Dim strNINumber As String = ""
        Dim strIRPRNumber As String = ""
        Dim strEmployeePensionableEarningsOfThisPayment As String = ""
        Dim strAnnualSalaryForNestContr As String = ""
        Dim strTotalERContThisPayment As String = ""
        Dim strTotalEEContThisPayment As String = ""
        Dim strContZeroReason As String = ""
        Dim strPayWORef As String = ""
        Dim strSMP_SPP_ABS_EXCEP_START As String = ""
        Dim strJOB_END_DATE As String = ""
        Dim strORIG_Scheme_PAYMT_BY_ER As String = ""
        Dim strABS_EXCEP_TYPE As String = ""
        Dim strLEAVERETURNDATE_NONWORKING_START As String = ""
        Dim strRETURNDATE_NONWORK_END As String = ""
        Dim strDATE_RETURN_WORK_EXPECTED As String = ""
        Dim strLAST_DATE_EMP_GET_PAY As String = ""
        Dim strEE_CONT_TOWARDS_R_DURING_ABS As String = ""
        Dim strNM_PENSION_MAKE As String = ""
        Dim strPRIVATE_PENT_CALC_VOL_CONT As String = ""
        Dim strTrailerRecord As String = ""
        ' Counts only detail lines actually written, not period lines, and ends up in the trailer.
        Dim lngActCTTotal As Integer = 0
        Dim strRecordType As String = ""
        Dim strDate As String = ""
        Dim strCTcount As String = ""
        Dim strYEAR_BEGIN1 As String = ""
        Dim strPeriod As String = ""
        Dim lngCountValue As Integer = 0
        ' These three flags are reset at the top of each employee pass. An employee with the wrong
        ' pay frequency therefore keeps them False and never gets a detail line, even though
        ' strDetailLine is still built from earlier values.
        Dim blnHasPensionInPeriod As Boolean = False
        Dim blnOneMemberOnly As Boolean = False
        Dim blnHasProcessedStarter As Boolean = False
        ' Running totals summed over every in-range pay of one employee. The matching str fields
        ' only keep the last pay's values.
        Dim decEmployeePensionableEarningsOfThisPayment As Double
        Dim decTotalERContThisPayment As Double
        Dim decTotalEEContThisPayment As Double
        Dim datPayrollStartDate As Date
        Dim datPayrollEndDate As Date
        Dim oPaymentSources As VELRERIX.clsPaymentSources
        ' Left pointing at the last fund visited in the employee's fund loop, and later used for
        ' its FKEmployee in the ceased-this-period check.
        Dim oEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim oPayBLL As New BRASAVEL.clsPay
        Dim oCompany As New BRASAVEL.clsCompany

        Dim oStreamWriter As System.IO.StreamWriter = Nothing
        Try
            ' StreamWriter(path) creates the file or overwrites an existing one.
            oStreamWriter = New System.IO.StreamWriter(vstrFile)
            strTranType = "H"
            Dim ofund As New VELRERIX.clsPensionFund
            ' An empty scheme reference is written when the company has no AE pension with
            ' beneficiary type NEST.
            If GetAEPensionForCompanyByBeneficiaryType(gobjGlobalData.CurrentCompany.PKCompany, "NEST", ofund) = True Then
                strScheme = ofund.SchemeRef
            Else
                strScheme = ""
            End If
            strSubmissionDate = "CS"
            strPayrollPeriod = ""
            ' The global frequency is saved so it can be put back once GetPayDate has used the
            ' chosen one.
            Dim lngSavedPayFrequency As Integer = gobjGlobalData.PayFrequency
            Dim oLUPayFrequencys As New VELRERIX.clsLUPayFrequencys

            ' If the lookup fails, the global frequency is left unchanged and the frequency column
            ' stays empty.
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, oLUPayFrequencys) = True Then
                Dim oLUPayFrequency As VELRERIX.clsLUPayFrequency = oLUPayFrequencys(1)
                Select Case oLUPayFrequency.PayFrequency.ToUpper
                    Case "WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                        strFKLUPayFrequency = "Weekly"
                    Case "2-WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                        strFKLUPayFrequency = "Fortnightly"
                    Case "4-WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                        strFKLUPayFrequency = "Four Weekly"
                    Case "MONTHLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                        strFKLUPayFrequency = "Monthly"
                    ' Quarterly, half-yearly and annual are all labelled "Monthly" in the file;
                    ' only weekly, 2-weekly and 4-weekly get their own labels.
                    Case "QUARTERLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                        strFKLUPayFrequency = "Monthly"
                    Case "HALF-YEARLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                        strFKLUPayFrequency = "Monthly"
                    Case "ANNUAL"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                        strFKLUPayFrequency = "Monthly"
                End Select
            End If
            ' GetPayDate is called while the global frequency holds the requested one, so the date
            ' comes from that frequency's calendar.
            Dim dtPayDateEndPeriod As Date = GetPayDate(vintEndPeriod)
            ' Restored straight after the only call that needs the temporary value.
            gobjGlobalData.PayFrequency = lngSavedPayFrequency

            Dim intQPSalRefersToPRPDefinition As Integer
            ' Turns the company's PRPalignedToTaxperiod setting into the definition code that
            ' GetPayReferencePeriod expects.
            oCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intQPSalRefersToPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
            ' Fills datPayrollStartDate and datPayrollEndDate. It uses the current employee from
            ' global data, and these dates are then shared by every employee in the loop.
            oPayBLL.GetPayReferencePeriod(dtPayDateEndPeriod, datPayrollStartDate, datPayrollEndDate, vlngFKLUPayFrequency, vintEndPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, intQPSalRefersToPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)

            strPayrollPeriod = datPayrollEndDate.ToString("yyyy-MM-dd") '2016-10-31 - last date in the period

            strPayDate = ""
            ' The pay date is the 22nd of the month after the period end. For an end of
            ' 2016-10-31, AddMonths(1) gives 2016-11-30, so strYEAR_BEGIN1 becomes "11", strPeriod
            ' becomes "2016" and strPayDate becomes "2016-11-22".
            Dim dateThisPayDate As Date = datPayrollEndDate.AddMonths(1)
            strYEAR_BEGIN1 = DatePart(DateInterval.Month, dateThisPayDate)
            strYEAR_BEGIN1 = Strings.Right("00" & strYEAR_BEGIN1, 2)
            strPeriod = DatePart(DateInterval.Year, dateThisPayDate)

            strPayDate = strPeriod & "-" & strYEAR_BEGIN1 & "-22"
            strPayrollRefChangeDate = ""
            strTerminationDate = ""
            strUNPAID_LEAVE_DAY_END = ""
            ' 1800-01-01 is the no-date value used throughout; it goes out as an empty field.
            If strPayrollPeriod = "1800-01-01" Then strPayrollPeriod = ""
            If strPayDate = "1800-01-01" Then strPayDate = ""
            If strTerminationDate = "1800-01-01" Then strTerminationDate = ""
            If strUNPAID_LEAVE_DAY_END = "1800-01-01" Then strUNPAID_LEAVE_DAY_END = ""
            ' Set before the employee loop, so both the period lines and the detail lines built
            ' inside it start with this value.
            strTranType = "D"
            Dim oEmployees As New VELRERIX.clsEmployees
            Dim oAEGroups As New VELRERIX.clsAEGroups
            If gobjVELRERIX.TorteTecSelectEntities("AEGroup", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgEntitySummary, oAEGroups) Then
            End If
            Dim oEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds

            ' Employees are loaded by company, and the progress bar steps once per employee,
            ' whether or not that employee matches.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, oEmployees) = True Then
                With ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    .Maximum = oEmployees.Count
                End With
                For Each oEmployee As VELRERIX.clsEmployee In oEmployees.CollectionObj
                    blnOneMemberOnly = False ' for this employee
                    blnHasPensionInPeriod = False
                    blnHasProcessedStarter = False
                    lngCountValue = lngCountValue + 1
                    ProgressBar1.Value = lngCountValue
                    blnHasNESTPension = False
                    ' Only employees on the requested frequency are examined; the others fall
                    ' through to the detail-line code with all flags False.
                    If oEmployee.FKLUPayFrequency = vlngFKLUPayFrequency Then
                        Dim oEmployeePensionFundsa As New VELRERIX.clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(oEmployee.PKEmployee, oEmployeePensionFundsa) = True Then
                            For Each oEmployeePensionFund In oEmployeePensionFundsa.CollectionObj
                                If oEmployeePensionFund.AEPension Then
                                    ' A fund with a real end date marks the employee, and a
                                    ' ceased-this-period check is then run for each in-range pay.
                                    If Not oEmployeePensionFund.PensionEndDate = #1/1/1800# Then
                                        blnOneMemberOnly = True
                                    End If
                                    Dim oPensionFunds As New VELRERIX.clsPensionFunds

                                    ' ofund is reused here, so after this point it holds the
                                    ' employee's fund rather than the company NEST fund read
                                    ' earlier.
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", oEmployeePensionFund.FKPensionFund, oPensionFunds) Then
                                        ofund = oPensionFunds(1)

                                        oPaymentSources = New VELRERIX.clsPaymentSources
                                        ' strPayMethod keeps the last value found, so an employee
                                        ' with no fund or payment source gets the previous
                                        ' employee's value.
                                        If gobjVELRERIX.TorteTecSelectEntity("PaymentSource", ofund.FKPaymentSource, oPaymentSources) Then
                                            strPayMethod = oPaymentSources(1).PaymentSource
                                        End If
                                        Dim oBeneficiarys As New VELRERIX.clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", ofund.FKBeneficiary, oBeneficiarys) Then
                                            Dim oBeneficiary As VELRERIX.clsBeneficiary = oBeneficiarys(1)
                                            Dim oBeneficiaryTypes As New VELRERIX.clsBeneficiaryTypes
                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", oBeneficiary.FKBeneficiaryType, oBeneficiaryTypes) = True Then
                                                If oBeneficiaryTypes(1).BeneficiaryType = "NEST" Then
                                                    blnHasNESTPension = True
                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                            Next
                        End If

                        ' first record will be the employee row
                        strLine = strTranType & "," & strScheme & "," & strSubmissionDate & "," & strPayrollPeriod & "," & strPayMethod & "," & strPayDate & "," & strFKLUPayFrequency & "," & strPayrollRefChangeDate & "," & strTerminationDate & "," & strUNPAID_LEAVE_DAY_END
                        ' One period line is written per matching employee, ahead of that
                        ' employee's detail line, even if no detail line follows.
                        oStreamWriter.WriteLine(strLine)
                        strSurName = oEmployee.Surname
                        ' Only one identifier is output: the NI number when it is non-blank,
                        ' otherwise the IRPR number.
                        If Not oEmployee.NINumber.Trim = "" Then
                            strNINumber = oEmployee.NINumber
                            strIRPRNumber = ""
                        Else
                            strNINumber = ""
                            strIRPRNumber = oEmployee.IRPRNumber
                        End If
                        strEmployeePensionableEarningsOfThisPayment = ""
                        strTotalERContThisPayment = ""
                        strTotalEEContThisPayment = ""
                        ' Zeroed per employee, so the totals cover only this employee's pays
                        ' within the range.
                        decEmployeePensionableEarningsOfThisPayment = 0
                        decTotalERContThisPayment = 0
                        decTotalEEContThisPayment = 0
                        strContZeroReason = ""
                        strPayWORef = ""

                        Dim oPays As New VELRERIX.clsPays
                        ' Pays from the start period onward are fetched, and the TaxWM test below
                        ' drops those after vintEndPeriod.
                        If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(oEmployee.PKEmployee, vintStartPeriod, oPays) = True Then
                            ' for pensions in this period
                            For Each oPay As VELRERIX.clsPay In oPays.CollectionObj
                                If oPay.TaxWM >= vintStartPeriod And oPay.TaxWM <= vintEndPeriod Then

                                    If blnOneMemberOnly Then

                                        Dim oAutoEnrol As New BRASAVEL.clsAutoEnrolHistory
                                        ' Sets blnHasProcessedStarter, which forces a detail line
                                        ' even when every amount is zero.
                                        If oAutoEnrol.IsEmployeePensionCeasedThisPeriod(oEmployeePensionFund.FKEmployee, datPayrollStartDate, datPayrollEndDate) = True Then
                                            blnHasProcessedStarter = True ' ceases in this period inclusive
                                        End If

                                    End If

                                    ' even if no pensionable pay
                                    If oPay.AEContZeroReason > 0 Then
                                        ' The zero-contribution reason and date from the pay
                                        ' itself. Both can be overwritten by the pension-fund
                                        ' rules below or by a later pay.
                                        strContZeroReason = oPay.AEContZeroReason.ToString
                                        strPayWORef = oPay.PayDate.ToString("yyyy-MM-dd")
                                    End If

                                    Dim oPayPensionFunds As New VELRERIX.clsPayPensionFunds
                                    ' Only the first PayPensionFund row of each pay is used,
                                    ' because of the Exit For at the loop's end.
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", oPay.PKPay, oPayPensionFunds) = True Then
                                        For Each oPayPensionFund As VELRERIX.clsPayPensionFund In oPayPensionFunds.CollectionObj
                                            ' Once True, this stays True for the remaining pays of
                                            ' the same employee.
                                            blnHasPensionInPeriod = True
                                            strEmployeePensionableEarningsOfThisPayment = oPayPensionFund.EePensionablePay.ToString
                                            ' For example, two in-range pays with pensionable pay
                                            ' of 500 and 520 leave 1020 in the total, while the
                                            ' str field shows 520.
                                            decEmployeePensionableEarningsOfThisPayment = decEmployeePensionableEarningsOfThisPayment + oPayPensionFund.EePensionablePay
                                            strAnnualSalaryForNestContr = ""
                                            strTotalERContThisPayment = oPayPensionFund.MPER
                                            decTotalERContThisPayment = decTotalERContThisPayment + oPayPensionFund.MPER
                                            strTotalEEContThisPayment = oPayPensionFund.MPEE + oPayPensionFund.EmpAVCValue
                                            decTotalEEContThisPayment = decTotalEEContThisPayment + oPayPensionFund.MPEE + oPayPensionFund.EmpAVCValue
                                            ' The first true case wins, in this order: a leave
                                            ' date gives reason 1 with that date. An ended
                                            ' membership with no ER and EE contribution gives
                                            ' reason 1 with no date. SMP gives reason 3 with the
                                            ' SMP start date. SPP gives reason 3 with the SPP
                                            ' start date.
                                            Select Case True
                                                Case oEmployee.LeaveDate <> #1/1/1800#
                                                    strContZeroReason = 1
                                                    strPayWORef = oEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                Case blnOneMemberOnly And strTotalERContThisPayment <= 0 And strTotalEEContThisPayment <= 0
                                                    strContZeroReason = 1
                                                    strPayWORef = ""
                                                Case oPay.SMP > 0
                                                    strContZeroReason = 3
                                                    Dim oPaySMPs As New VELRERIX.clsPaySMPs
                                                    strPayWORef = ""
                                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PaySMP", "Pay", oPay.PKPay, oPaySMPs) = True Then
                                                        Dim oPaySMP As VELRERIX.clsPaySMP = oPaySMPs(1)
                                                        strPayWORef = oPaySMP.SMPStartDate.ToString("yyyy-MM-dd")
                                                    End If
                                                Case oPay.SPP > 0
                                                    strContZeroReason = 3
                                                    strPayWORef = oEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                    Dim oPaySPPs As New VELRERIX.clsPaySPPs
                                                    strPayWORef = ""
                                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PaySPP", "Pay", oPay.PKPay, oPaySPPs) = True Then
                                                        Dim oPaySPP As VELRERIX.clsPaySPP = oPaySPPs(1)
                                                        strPayWORef = oPaySPP.SPPStartDate.ToString("yyyy-MM-dd")
                                                    End If
                                                ' Zero pensionable pay matches here and leaves the
                                                ' reason unchanged, so a later opt-out date is not
                                                ' applied to that pay.
                                                Case oPayPensionFund.EePensionablePay = 0
                                                ' Reached only when none of the cases above matched;
                                                ' it gives reason 9 with the opt-out date.
                                                Case oEmployee.JobholderOptOut <> #1/1/1800#
                                                    strContZeroReason = 9
                                                    strPayWORef = oEmployee.JobholderOptOut.ToString("yyyy-MM-dd")
                                            End Select
                                            ' This reuses the oPaymentSources collection from the
                                            ' fund loop to name the payment source of this pay's
                                            ' pension fund.
                                            If gobjVELRERIX.TorteTecSelectEntity("PaymentSource", oPayPensionFund.FKPaymentSource, oPaymentSources) Then
                                                strORIG_Scheme_PAYMT_BY_ER = oPaymentSources(1).PaymentSource
                                            End If
                                            Exit For
                                        Next
                                        ' Reached only if the employee has had no pension row in
                                        ' any pay so far; this sets reason 1 with an empty date.
                                        If (blnHasPensionInPeriod = False) Then
                                            strContZeroReason = 1
                                            strPayWORef = ""
                                        End If

                                    Else
                                        ' A pay with no PayPensionFund rows sets reason 1 and
                                        ' clears the date.
                                        strContZeroReason = 1
                                        strPayWORef = ""
                                    End If
                                    ' Clears the no-date value that a reason date might carry.
                                    If strPayWORef = "1800-01-01" Then
                                        strPayWORef = ""
                                    End If
                                    If strPayWORef = "1800-01-01" Then
                                        strPayWORef = ""
                                    End If
                                    If strJOB_END_DATE = "1800-01-01" Then
                                        strJOB_END_DATE = ""
                                    End If

                                End If
                            Next
                        End If

                    End If
                    ' WRITE out the details here
                    strDetailLine = strTranType & ","
                    ' Commas are removed from every field so that no value can add a column to the
                    ' CSV.
                    strDetailLine = strDetailLine & Replace(strSurName, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strNINumber, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strIRPRNumber, ",", "") & ","
                    ' The decimal totals are written here, not the last-pay strings.
                    strDetailLine = strDetailLine & Replace(decEmployeePensionableEarningsOfThisPayment.ToString, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strAnnualSalaryForNestContr, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(decTotalERContThisPayment.ToString, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(decTotalEEContThisPayment.ToString, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strContZeroReason, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strPayWORef, ",", "") & ","
                    ' These fields and the annual salary field are only ever given empty strings
                    ' in this method, so they go out as empty columns that keep the later
                    ' positions in place.
                    strDetailLine = strDetailLine & Replace(strSMP_SPP_ABS_EXCEP_START, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strJOB_END_DATE, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strORIG_Scheme_PAYMT_BY_ER, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strABS_EXCEP_TYPE, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strLEAVERETURNDATE_NONWORKING_START, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strRETURNDATE_NONWORK_END, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strDATE_RETURN_WORK_EXPECTED, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strLAST_DATE_EMP_GET_PAY, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strEE_CONT_TOWARDS_R_DURING_ABS, ",", "") & ","
                    strDetailLine = strDetailLine & Replace(strNM_PENSION_MAKE, ",", "") & ","
                    strDetailLine &= Replace(strPRIVATE_PENT_CALC_VOL_CONT, ",", "")
                    ' And binds tighter than Or, so the test reads as (NEST member And pension in
                    ' range) Or ceased in this period.
                    If blnHasNESTPension And blnHasPensionInPeriod Or blnHasProcessedStarter Then
                        ' A NEST member whose earnings, ER and EE totals are all 0 is skipped,
                        ' unless the ceased-in-period flag forces the line out.
                        If decEmployeePensionableEarningsOfThisPayment = 0 And decTotalERContThisPayment = 0 And decTotalEEContThisPayment = 0 And Not blnHasProcessedStarter Then
                        Else
                            oStreamWriter.WriteLine(strDetailLine) ' write the detail line
                            lngActCTTotal = lngActCTTotal + 1
                        End If
                    End If
                Next
                ' Sets the bar to its maximum before hiding it.
                ProgressBar1.Value = oEmployees.Count
                ProgressBar1.Visible = False
            End If

            strTranType = "T"
            ' The trailer reads "T,<count>,", for example "T,12," after twelve detail lines.
            strRecordType = lngActCTTotal ' number of detail records written
            strTrailerRecord = strTranType & "," & strRecordType & ","
            oStreamWriter.WriteLine(strTrailerRecord)
            ' Closing flushes the buffered lines; a failure before this point closes the writer in
            ' the Catch block instead.
            oStreamWriter.Close()
            DisplayInformationMessage("File has been exported.")
            WriteNESTContributionFileGroupedByEmployee = True
        Catch ex As System.Exception
            ' Whatever lines were written before the failure stay in the file.
            If oStreamWriter IsNot Nothing Then oStreamWriter.Close()
            ' Errors raised with source NORSAVEL are relabelled with this form and method name
            ' before display.
            With Err()
                ' Errors raised with source NORSAVEL are relabelled with this form and method name
                ' before display.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & MethodInfo.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        End Try
    End Function

End Class
