' Exports a comma-separated contribution file for the current company's NEST auto-enrolment
' scheme. It covers pays whose tax period lies between a start and an end period, for one pay
' frequency. WriteNESTContributionFile writes one H header line, then one D line for each
' qualifying pay of each matching employee, then a T trailer holding the count of D lines. The
' header is built from the scheme reference, the pay reference period and a pay-frequency label.
' It briefly switches the shared gobjGlobalData.PayFrequency to resolve the pay date and drives
' ProgressBar1 on the form. Errors are shown through the form's message routines rather than
' thrown.
Imports Microsoft.Win32
Imports VELRERIX
Imports NORMEVEX.clsPayrollDefault
Imports System.IO


Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the header, data lines and trailer were all written and the file
    ''' closed; any exception shows an error and returns False. Pays are selected by TaxWM in the
    ''' inclusive range vintStartPeriod to vintEndPeriod, and only employees whose FKLUPayFrequency
    ''' equals vlngFKLUPayFrequency are exported.
    ''' </summary>
    Private Function WriteNESTContributionFile(ByVal vstrFile As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer, ByVal vlngFKLUPayFrequency As Integer) As Boolean
        Dim strHeaderLine As String = ""
        Dim strHeader As String = ""
        Dim strPensionRefNumber As String = ""
        Dim strNestRef As String = ""
        Dim strSeqNumber As String = ""
        Dim strPayrollId As String = ""
        Dim strWorkerGrossPay As String = ""
        Dim strPayFrequency As String = ""
        Dim strWorkerContributions As String = ""
        Dim strTQContributions As String = ""
        Dim strRecSpace As String = ""
        Dim strLine As String = ""
        Dim strSurname As String = ""
        Dim strNINumber As String = ""
        Dim strIRNumber As String = ""
        Dim strGrossPay As String = ""
        Dim strBasic As String = ""
        Dim strEmployerCont As String = ""
        Dim strEmployeeCont As String = ""
        Dim strReasonCode As String = ""
        Dim strReasonDate As String = ""
        Dim strStatusLast As String = ""
        Dim strStatusThis As String = ""
        Dim strStatusnotPlanning As String = ""
        Dim strASSContLastPR As String = ""
        Dim strASSContThisMonth As String = ""
        Dim strASSContNotPlanning As String = ""
        Dim strTarContLastPR As String = ""
        Dim strTarContThisMonth As String = ""
        Dim strTarContNotPlanning As String = ""
        Dim strTQEarningsContLastPR As String = ""
        Dim strTQEarningsContThisMonth As String = ""
        Dim strFooter As String = ""
        Dim intRecCount As Integer = 0
        Dim strRecordCount As String = ""
        Dim strNSICode As String = ""
        Dim strWorkerRemuneration As String = ""
        Dim strTaxDate As String = ""
        Dim strPayFrequencyOr As String = ""
        Dim intProgressCount As Integer = 0
        Dim blnIsAEPensionEmployee As Boolean = False
        Dim blnHasPensionEndDate As Boolean = False
        Dim blnIsAEPensionCeased As Boolean = False
        Dim blnIsAEPensionScheme As Boolean
        Dim blnReturn As Boolean
        Dim dtmRPBeginDate As Date
        Dim dtmRPEndDate As Date
        Dim dtmPayDate As Date
        Dim dtmTermDate As Date
        Dim dtmEndDate As Date
        Dim dtmDoB As Date
        Dim intPeriod As Integer
        Dim intPRPDefinition As Integer

        Dim objPension As clsPensionFund
        Dim objAEGroups As clsAEGroups
        Dim objBeneficiarys As clsBeneficiarys
        Dim objBeneficiaryTypes As clsBeneficiaryTypes
        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        Dim objEmployees As clsEmployees
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objPaymentSources As clsPaymentSources
        Dim objPayPensionFunds As clsPayPensionFunds
        Dim objPays As clsPays
        Dim objPaySMPs As clsPaySMPs
        Dim objPaySPPs As clsPaySPPs
        Dim objPensionFunds As clsPensionFunds
        Dim objEmployeePensionFund As clsEmployeePensionFund
        Dim objBeneficiary As clsBeneficiary
        Dim objEmployee As clsEmployee
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim objPay As clsPay
        Dim objPayPensionFund As clsPayPensionFund
        Dim objPaySMP As clsPaySMP
        Dim objPaySPP As clsPaySPP
        Dim objPayBL As New BRASAVEL.clsPay
        Dim objCompanyBL As New BRASAVEL.clsCompany
        Dim sw As StreamWriter = Nothing

        Try
            ' Opening the writer this way creates the file or overwrites any existing one, so each
            ' export replaces the previous file rather than appending to it.
            sw = New StreamWriter(vstrFile)

            strHeader = "H"
            objPension = New clsPensionFund

            ' The scheme reference in the header comes from the company's auto-enrolment pension
            ' whose beneficiary type is "NEST"; when none is found the field is written empty.
            If GetAEPensionForCompanyByBeneficiaryType(gobjGlobalData.CurrentCompany.PKCompany, "NEST", objPension) Then
                strPensionRefNumber = objPension.SchemeRef
            Else
                strPensionRefNumber = ""
            End If

            strNestRef = "CS"
            strSeqNumber = ""
            ' The caller's pay frequency is saved here because the Select Case below overwrites
            ' the shared global, and it is put back right after GetPayDate.
            intPeriod = gobjGlobalData.PayFrequency
            objLUPayFrequencys = New clsLUPayFrequencys
            ' Maps the lookup's frequency text to the global enum and to the header label.
            ' Quarterly, half-yearly and annual all get the label "Monthly". If the lookup fails
            ' or the text matches no case, the label stays empty and the global keeps its old
            ' value.
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objLUPayFrequencys) Then
                objLUPayFrequency = objLUPayFrequencys(1)
                Select Case objLUPayFrequency.PayFrequency.ToUpper()
                    Case "WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                        strPayFrequency = "Weekly"
                    Case "2-WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                        strPayFrequency = "Fortnightly"
                    Case "4-WEEKLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                        strPayFrequency = "Four Weekly"
                    Case "MONTHLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                        strPayFrequency = "Monthly"
                    Case "QUARTERLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                        strPayFrequency = "Monthly"
                    Case "HALF-YEARLY"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                        strPayFrequency = "Monthly"
                    Case "ANNUAL"
                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                        strPayFrequency = "Monthly"
                End Select
            End If

            ' GetPayDate runs while the global holds the frequency chosen above; the very next
            ' line restores the saved value, so the changed frequency is seen only by this call.
            dtmPayDate = GetPayDate(vintEndPeriod)
            gobjGlobalData.PayFrequency = intPeriod
            ' Works out the reference-period definition passed to the next call from the company's
            ' PRPalignedToTaxperiod setting.
            objCompanyBL.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

            ' The begin and end dates found here serve the whole export: the end date becomes the
            ' header's sequence field, and both dates bound the ceased-pension check made for
            ' every pay.
            objPayBL.GetPayReferencePeriod(dtmPayDate, dtmRPBeginDate, dtmRPEndDate, vlngFKLUPayFrequency, vintEndPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, intPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)

            ' The sequence field is the reference period's end date in ISO form.
            strSeqNumber = dtmRPEndDate.ToString("yyyy-MM-dd")
            strWorkerGrossPay = ""

            ' The header's second date field is the 22nd of the month after the reference period
            ' ends. For a period ending in March, AddMonths(1) gives April, the month 4 is padded
            ' to "04", and the field reads year-04-22. A December end rolls over to 01 of the next
            ' year.
            dtmTermDate = dtmRPEndDate.AddMonths(1)
            strTaxDate = DatePart(DateInterval.Month, dtmTermDate)
            ' Prefixing "00" and keeping the right two characters pads single-digit months, so "3"
            ' becomes "003" and then "03".
            strTaxDate = Microsoft.VisualBasic.Right("00" & strTaxDate, 2)
            strPayFrequencyOr = DatePart(DateInterval.Year, dtmTermDate)
            strWorkerGrossPay = strPayFrequencyOr & "-" & strTaxDate & "-22"

            strWorkerContributions = ""
            strTQContributions = ""
            strRecSpace = ""

            ' 1800-01-01 is the code's empty-date value throughout; a date field that holds it is
            ' written as a blank field.
            If strSeqNumber = "1800-01-01" Then strSeqNumber = ""
            If strWorkerGrossPay = "1800-01-01" Then strWorkerGrossPay = ""
            If strTQContributions = "1800-01-01" Then strTQContributions = ""
            If strRecSpace = "1800-01-01" Then strRecSpace = ""

            objAEGroups = New clsAEGroups
            If gobjVELRERIX.TorteTecSelectEntities("AEGroup", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objAEGroups) Then
            End If

            objEmployees = New clsEmployees
            ' All employees of the current company are loaded once. This collection feeds both the
            ' header's payroll id and the per-employee loop below.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees, "") Then
                objEmployeePensionFunds = New clsEmployeePensionFunds
                ' The header's payroll id is taken from the first employee only. It is the payment
                ' source of that employee's auto-enrolment pension funds; when several qualify,
                ' the last one in the loop wins, and it stays empty if none qualify.
                If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmployees(1).PKEmployee, objEmployeePensionFunds) Then
                    For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                        If objEmployeePensionFund.AEPension Then
                            objPensionFunds = New clsPensionFunds
                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPensionFunds) Then
                                objPension = objPensionFunds(1)
                                objPaymentSources = New clsPaymentSources
                                If gobjVELRERIX.TorteTecSelectEntity("PaymentSource", objPension.FKPaymentSource, objPaymentSources) Then strPayrollId = objPaymentSources(1).PaymentSource
                            End If
                        End If
                    Next objEmployeePensionFund
                End If

                'Header Line
                Dim arrstrHeader() As String
                ' The header has ten comma-separated fields, and the last three are written empty.
                arrstrHeader = {strHeader, ",", strPensionRefNumber, ",", strNestRef, ",", strSeqNumber, ",", _
                    strPayrollId, ",", strWorkerGrossPay, ",", strPayFrequency, ",", strWorkerContributions, ",", _
                    strTQContributions, ",", strRecSpace}

                strHeaderLine = String.Concat(arrstrHeader)

                sw.WriteLine(strHeaderLine)

                ' The progress bar counts employees, including those skipped for a different pay
                ' frequency, so it reaches its maximum after the loop.
                With Me.ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    .Maximum = objEmployees.Count
                End With

                'Data Line
                strHeader = "D"

                For Each objEmployee In objEmployees.CollectionObj
                    ' These flags are reset for each employee so that one employee's scheme, end
                    ' date or ceased state never carries over to the next.
                    blnIsAEPensionEmployee = False
                    intProgressCount += 1
                    Me.ProgressBar1.Value = intProgressCount
                    blnHasPensionEndDate = False
                    blnIsAEPensionScheme = False
                    blnIsAEPensionCeased = False

                    ' Employees on another pay frequency still advance the progress bar but
                    ' produce no lines.
                    If objEmployee.FKLUPayFrequency = vlngFKLUPayFrequency Then
                        objEmployeePensionFunds = New clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmployee.PKEmployee, objEmployeePensionFunds) Then
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                                ' Only auto-enrolment funds are examined. blnIsAEPensionScheme
                                ' turns True if any of them belongs to a beneficiary whose type is
                                ' "NEST", and blnHasPensionEndDate turns True if any of them
                                ' carries a real end date.
                                If objEmployeePensionFund.AEPension Then
                                    'This employee pension fund record can be AE
                                    If objEmployeePensionFund.PensionEndDate <> #1/1/1800# Then
                                        dtmEndDate = objEmployeePensionFund.PensionEndDate
                                        blnHasPensionEndDate = True
                                    End If
                                    objPensionFunds = New clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPensionFunds) Then
                                        objPension = objPensionFunds(1)
                                        objPaymentSources = New clsPaymentSources
                                        If gobjVELRERIX.TorteTecSelectEntity("PaymentSource", objPension.FKPaymentSource, objPaymentSources) Then strPayrollId = objPaymentSources(1).PaymentSource
                                        objBeneficiarys = New clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPension.FKBeneficiary, objBeneficiarys) Then
                                            objBeneficiary = objBeneficiarys(1)
                                            objBeneficiaryTypes = New clsBeneficiaryTypes
                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBeneficiary.FKBeneficiaryType, objBeneficiaryTypes) Then
                                                If objBeneficiaryTypes(1).BeneficiaryType = "NEST" Then blnIsAEPensionScheme = True
                                            End If
                                        End If
                                    End If
                                End If
                            Next objEmployeePensionFund
                        End If

                        strSurname = objEmployee.Surname
                        ' Only one identifier column is filled: the NI number when it is not
                        ' blank, otherwise the IRPR number in the separate column.
                        If objEmployee.NINumber.Trim() <> "" Then
                            strNINumber = objEmployee.NINumber
                            strIRNumber = ""
                        Else
                            strNINumber = ""
                            strIRNumber = objEmployee.IRPRNumber
                        End If
                        ' These fields are cleared once per employee. Within the pay loop the
                        ' reason code and date keep the previous pay's value unless the current pay
                        ' overwrites them. blnIsAEPensionEmployee, the gross pay and the
                        ' contributions are cleared again for each pay.
                        strGrossPay = ""
                        strEmployerCont = ""
                        strEmployeeCont = ""
                        strReasonCode = ""
                        strReasonDate = ""

                        objPays = New clsPays
                        ' The select returns pays from the start period onward, so the TaxWM test
                        ' below also drops pays after the end period.
                        If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, vintStartPeriod, objPays) Then
                            For Each objPay In objPays.CollectionObj
                                If objPay.TaxWM >= vintStartPeriod And objPay.TaxWM <= vintEndPeriod Then
                                    ' objEmployeePensionFund still holds the last fund from the
                                    ' loop above, and its FKEmployee is used for the ceased check.
                                    ' The check uses the export's reference period, not the pay's
                                    ' own dates. Once it finds a ceased pension, the flag stays
                                    ' set for the employee's remaining pays.
                                    If blnHasPensionEndDate Then
                                        Dim objAutoEnrolHistory As New BRASAVEL.clsAutoEnrolHistory
                                        If objAutoEnrolHistory.IsEmployeePensionCeasedThisPeriod(objEmployeePensionFund.FKEmployee, dtmRPBeginDate, dtmRPEndDate) Then blnIsAEPensionCeased = True
                                    End If

                                    ' A non-zero zero-contribution reason on the pay records its
                                    ' code and the pay date. The code is then cleared or replaced
                                    ' in every path below, so only the date can reach the line,
                                    ' and only when no Select Case branch sets one.
                                    If objPay.AEContZeroReason > 0 Then
                                        strReasonCode = objPay.AEContZeroReason.ToString()
                                        strReasonDate = objPay.PayDate.ToString("yyyy-MM-dd")
                                    End If

                                    objPayPensionFunds = New clsPayPensionFunds
                                    ' The flag, gross pay and contributions are cleared for each
                                    ' pay, so a pay without an auto-enrolment pay-pension record
                                    ' cannot reuse the previous pay's figures.
                                    blnIsAEPensionEmployee = False
                                    strGrossPay = ""
                                    strEmployerCont = ""
                                    strEmployeeCont = ""
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", objPay.PKPay, objPayPensionFunds, "") Then
                                        For Each objPayPensionFund In objPayPensionFunds.CollectionObj
                                            ' Only the first auto-enrolment pay-pension record of
                                            ' a pay is used, because Exit For leaves the loop as
                                            ' soon as one has been processed.
                                            If objPayPensionFund.AEPension Then
                                                blnIsAEPensionEmployee = True
                                                strGrossPay = objPayPensionFund.EePensionablePay.ToString()
                                                strBasic = ""
                                                strReasonCode = ""
                                                strEmployerCont = CStr(objPayPensionFund.MPER)
                                                ' The worker contribution adds any AVC to the
                                                ' employee pension deduction, so an MPEE of 40 with
                                                ' an EmpAVCValue of 10 is written as "50".
                                                strEmployeeCont = CStr(objPayPensionFund.MPEE + objPayPensionFund.EmpAVCValue)
                                                ' Select Case True takes the first branch whose test
                                                ' holds. A set leave date gives code 1 with the
                                                ' leave date. An ended fund with no employer or
                                                ' employee contribution gives code 1 with no date.
                                                ' SMP or SPP in the pay gives code 3 with the
                                                ' matching start date. Zero pensionable pay sets
                                                ' nothing, which also stops the opt-out branch from
                                                ' being reached. An opt-out date gives code 9 with
                                                ' that date.
                                                Select Case True
                                                    Case objEmployee.LeaveDate <> #1/1/1800#
                                                        strReasonCode = CStr(1)
                                                        strReasonDate = objEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                    Case blnHasPensionEndDate And CDbl(strEmployerCont) <= 0 And CDbl(strEmployeeCont) <= 0
                                                        strReasonCode = CStr(1)
                                                        strReasonDate = ""
                                                    Case objPay.SMP > 0
                                                        strReasonCode = CStr(3)
                                                        objPaySMPs = New clsPaySMPs
                                                        strReasonDate = ""
                                                        ' The SMP start date comes from the first PaySMP row
                                                        ' of the pay; if none is found, the date stays
                                                        ' blank.
                                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PaySMP", "Pay", objPay.PKPay, objPaySMPs, "") Then
                                                            objPaySMP = objPaySMPs(1)
                                                            strReasonDate = objPaySMP.SMPStartDate.ToString("yyyy-MM-dd")
                                                        End If
                                                    Case objPay.SPP > 0
                                                        strReasonCode = CStr(3)
                                                        strReasonDate = objEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                        objPaySPPs = New clsPaySPPs
                                                        strReasonDate = ""
                                                        ' The SPP start date comes from the first PaySPP row
                                                        ' of the pay; the leave date set two lines above is
                                                        ' always replaced by this date or by a blank.
                                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PaySPP", "Pay", objPay.PKPay, objPaySPPs, "") Then
                                                            objPaySPP = objPaySPPs(1)
                                                            strReasonDate = objPaySPP.SPPStartDate.ToString("yyyy-MM-dd")
                                                        End If
                                                    Case objPayPensionFund.EePensionablePay = 0
                                                    Case objEmployee.JobholderOptOut <> #1/1/1800#
                                                        strReasonCode = CStr(9)
                                                        strReasonDate = objEmployee.JobholderOptOut.ToString("yyyy-MM-dd")
                                                End Select
                                                Exit For
                                            End If
                                        Next objPayPensionFund
                                        ' A pay that has pay-pension rows but none marked
                                        ' auto-enrolment is given reason code 1 with no date. The
                                        ' Else branch does the same when the pay has no
                                        ' pay-pension rows at all.
                                        If Not blnIsAEPensionEmployee Then
                                            strReasonCode = CStr(1)
                                            strReasonDate = ""
                                        End If
                                    Else
                                        strReasonCode = CStr(1)
                                        strReasonDate = ""
                                    End If

                                    ' Any leftover 1800-01-01 sentinel dates are blanked before
                                    ' the line is built.
                                    If strReasonDate = "1800-01-01" Then strReasonDate = ""
                                    If strReasonDate = "1800-01-01" Then strReasonDate = ""
                                    If strStatusThis = "1800-01-01" Then strStatusThis = ""

                                    ' Every field has its commas stripped so that a value cannot
                                    ' shift the CSV columns. The line has 21 fields. The status
                                    ' and contribution-history fields after the reason date are
                                    ' never assigned in this method, so they go out as empty
                                    ' columns.
                                    strLine = strHeader & ","
                                    strLine += Replace(strSurname, ",", "") & ","
                                    strLine += Replace(strNINumber, ",", "") & ","
                                    strLine += Replace(strIRNumber, ",", "") & ","
                                    strLine += Replace(strGrossPay, ",", "") & ","
                                    strLine += Replace(strBasic, ",", "") & ","
                                    strLine += Replace(strEmployerCont, ",", "") & ","
                                    strLine += Replace(strEmployeeCont, ",", "") & ","
                                    strLine += Replace(strReasonCode, ",", "") & ","
                                    strLine += Replace(strReasonDate, ",", "") & ","
                                    strLine += Replace(strStatusLast, ",", "") & ","
                                    strLine += Replace(strStatusThis, ",", "") & ","
                                    strLine += Replace(strStatusnotPlanning, ",", "") & ","
                                    strLine += Replace(strASSContLastPR, ",", "") & ","
                                    strLine += Replace(strASSContThisMonth, ",", "") & ","
                                    strLine += Replace(strASSContNotPlanning, ",", "") & ","
                                    strLine += Replace(strTarContLastPR, ",", "") & ","
                                    strLine += Replace(strTarContThisMonth, ",", "") & ","
                                    strLine += Replace(strTarContNotPlanning, ",", "") & ","
                                    strLine += Replace(strTQEarningsContLastPR, ",", "") & ","
                                    strLine += Replace(strTQEarningsContThisMonth, ",", "")

                                    ' And binds tighter than Or here. A line is written when the
                                    ' employee has a NEST fund and this pay had an auto-enrolment
                                    ' pay-pension row, or when the pension ceased in the reference
                                    ' period. Each written line adds to the trailer count.
                                    If blnIsAEPensionScheme And blnIsAEPensionEmployee Or blnIsAEPensionCeased Then
                                        sw.WriteLine(strLine)
                                        intRecCount += 1
                                    End If
                                End If
                            Next objPay
                        End If
                    End If 'Check that pay periods agree
                Next objEmployee
                ' The bar is set to its maximum and hidden once all employees are processed.
                Me.ProgressBar1.Value = objEmployees.Count
                Me.ProgressBar1.Visible = False
            End If

            'Footer
            strHeader = "T"
            ' The trailer is "T", the number of D lines written and a trailing comma. It is
            ' written even when no employees were found, in which case the count is 0.
            strRecordCount = CStr(intRecCount)
            strFooter = strHeader & "," & strRecordCount & ","
            sw.WriteLine(strFooter)

            sw.Close()
            ' Success is set only after the trailer is written and the file is closed; any earlier
            ' exception leaves the result False.
            blnReturn = True

            DisplayInformationMessage("File has been exported.")
        Catch ex As Exception
            With Err()
                ' A source reported as NORSAVEL, in any letter case, is replaced with this form
                ' and method name before the error is displayed.
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With
        Finally
            ' This releases the file handle when an exception skipped the Close above; after a
            ' normal run it is a second Close on the same writer.
            If sw IsNot Nothing Then sw.Close()
            WriteNESTContributionFile = blnReturn
        End Try
    End Function

End Class
