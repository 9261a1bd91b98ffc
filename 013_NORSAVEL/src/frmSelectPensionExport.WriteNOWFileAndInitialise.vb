' Builds a comma-separated pension export file for the current company and holds the form's setup
' and control-visibility logic. WriteNOWFile writes a fixed header and works out which pay
' frequency IDs the chosen frequency covers. It then walks every employee not excluded from
' auto-enrolment. Where pays exist in the selected period range, it writes one row per qualifying
' pay with its pension figures. Where none exist, it may write a single zero-amount row for the
' period picked in cboStart. Every row goes out through WriteNOWRow with the shared writer and
' title lookup, and the frequency lookups also set gobjGlobalData.PayFrequency, which
' GetPayslipdateForPayPeriod reads afterwards.
Imports System.IO
Imports VELRERIX

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form


#Region " Declarations "

#End Region

#Region " Methods "


    ''' <summary>
    ''' Writes the export to vstrFile and returns True once the file is closed and the user told, or
    ''' False after an error has been shown. vstrFileType chooses the mode: MEMBERSHIP forces the
    ''' period range to the single period in cboStart, CONTRIBUTION writes employees with no pays
    ''' only when chkIncludeAllWorkers is ticked, and other values keep the range as passed.
    ''' vstrPayFrequency is compared with the lookup names case-insensitively.
    ''' </summary>
    Private Function WriteNOWFile(ByVal vstrFile As String, _
                                  ByVal vstrFileType As String, _
                                  ByVal vintStartPeriod As Integer, _
                                  ByVal vintEndPeriod As Integer, _
                                  ByVal vstrPayFrequency As String) As Boolean

        Dim srdWriter As StreamWriter = Nothing    ' writer object

        Dim strHeader As String = ""
        Dim blnError As Boolean
        Dim intCount As Integer

        Dim colEmployees As clsEmployees
        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim colLUTitles As clsLUTitles
        Dim objPayPensionFund As clsPayPensionFund
        Dim colPayPensionFunds As clsPayPensionFunds
        Dim colPays As clsPays
        Dim datLowerPayPeriodEnd As Date
        Dim datHigherPayPeriodEnd As Date
        Dim intHigherPayPeriod As Integer
        Dim datPayslipDate As Date
        Dim intPayPeriod As Integer
        Dim objCompany As BRASAVEL.clsCompany
        Dim objEmployee As clsEmployee
        Dim objPay As clsPay
        Dim objTALMEVIKPay As BRASAVEL.clsPay
        Dim objPensionFund As BRASAVEL.clsPensionFund
        ' Filled by GetenmPRPDefinitionFromPRPalignedToTaxperiod from the company's
        ' PRPalignedToTaxperiod setting, then passed to both pay reference period calculations
        ' below.
        Dim enmPRPDefinitionFromPRPalignedToTaxperiod As Integer

        Dim strStaffNo As String = ""
        Dim strTitle As String = ""
        Dim strForename1 As String = ""
        Dim strForename2 As String = ""
        Dim strSurname As String = ""
        Dim strNINO As String = ""
        Dim strDOB As String = ""
        Dim strGender As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strAddress3 As String = ""
        Dim strAddress4 As String = ""
        Dim strAddress5 As String = ""
        Dim strPostcode As String = ""
        Dim strEmail As String = ""
        Dim strPayrollNumber As String = ""
        Dim strTaxCode As String = ""
        Dim strPayFrequency As String = ""
        Dim strASPensionStart As String = ""
        Dim strDateJoined As String = ""
        Dim strDateLeft As String = ""
        Dim strPayStart As String = ""
        Dim strPay1 As String = ""
        Dim strPay2 As String = ""
        Dim strWeek1 As String = ""
        Dim strWeek2 As String = ""
        Dim strPayStartDate As String = ""
        Dim strTerminationReason As String = ""
        Dim strPayslipDate As String = ""
        Dim strSalarySacrifice As String = ""
        Dim strMPEE As String = ""
        Dim strEePercent As String = ""
        Dim strMPER As String = ""
        Dim strErPercent As String = ""
        Dim strEmployeesAVC As String = ""
        Dim strPayPeriod As String = ""
        Dim strPayFrequencies As String = ""
        Dim strPayFrequencyI As String = ""
        Dim strGrossPay As String = ""
        Dim strPayCode As String = ""
        Dim strSchemeCode As String = ""
        Dim strPostponementdate As String = ""
        Dim strEErpensionablePay As String = ""

        ' blnprocesscase marks a leaver whose leave date falls inside the pay reference period;
        ' the two counters tally leaver cases and in-range pays whose frequency is not among those
        ' selected.
        Dim blnprocesscase As Boolean = False
        Dim strpayfrequencyUsed As String = ""
        Dim strPayFrequencyLogged As String = ""
        Dim intleaverstartcount As Integer = 0
        Dim intOthercount As Integer = 0

        ' Created once and reused for every employee and pay; only their reference-period and
        ' PRP-definition methods are called.
        objTALMEVIKPay = New BRASAVEL.clsPay
        objPensionFund = New BRASAVEL.clsPensionFund
        objCompany = New BRASAVEL.clsCompany

        Try

            ' create a new text file
            srdWriter = New StreamWriter(vstrFile)

            ' Thirty-six column names. Any change to these columns has to be matched in
            ' WriteNOWRow, which writes the rows beneath this header through the same writer.
            strHeader = "Forename 1,Forename 2,Surname,NINO,STARTDATE,Title,DOB,SEX,PAYROLLNO,PAYSTART,PAYPERIOD,PAYFREQ,ENROL DATE,POSTPONEMENT DATE,ASSESSMENT,ADDRESS 1,ADDRESS 2,ADDRESS 3,ADDRESS 4,ADDRESS 5,POSTCODE,EMAIL,SAL SACRIFICE,EE CONTS,ER CONTS,AVCS,OPTIN,OPTOUT,GROSS PAY,EXIT DATE,EE CONT %,ER CONT %,PAY CODE,ER CODE,SCHEME CODE,PENSIONABLE EARNINGS"

            'populate record
            srdWriter.WriteLine(strHeader)

            colEmployees = New clsEmployees
            colLUTitles = New clsLUTitles
            ' The lookup result is not checked; colLUTitles is handed, filled or empty, to every
            ' WriteNOWRow call.
            If gobjVELRERIX.TorteTecSelectEntities("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecSelectAllFields, _
                                                    colLUTitles, Nothing, Nothing) Then

            End If

            colLUPayFrequencys = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecSelectAllFields, _
                                                    colLUPayFrequencys, Nothing, Nothing) Then
                ' Builds strPayFrequencies, the IDs whose pays belong in the export. Choosing
                ' MONTHLY also takes in quarterly, half-yearly and annual IDs, each followed by a
                ' pipe; with IDs 3, 5, 6 and 7 the list reads "3|5|6|7|". Any other choice keeps
                ' only the first matching ID, with no pipe, and stops there. If nothing matches,
                ' the list stays empty and no pay passes the frequency test below.
                For Each objLUPayFrequency In colLUPayFrequencys.CollectionObj
                    If vstrPayFrequency.ToUpper = "MONTHLY" Then

                        If objLUPayFrequency.PayFrequency.ToUpper = "MONTHLY" Then
                            strPayFrequencies &= objLUPayFrequency.PKLUPayFrequency.ToString + "|"
                            intHigherPayPeriod = objLUPayFrequency.PKLUPayFrequency
                        End If

                        If objLUPayFrequency.PayFrequency.ToUpper = "QUARTERLY" Then
                            strPayFrequencies &= objLUPayFrequency.PKLUPayFrequency.ToString + "|"
                            intHigherPayPeriod = objLUPayFrequency.PKLUPayFrequency
                        End If

                        If objLUPayFrequency.PayFrequency.ToUpper = "HALF-YEARLY" Then
                            strPayFrequencies &= objLUPayFrequency.PKLUPayFrequency.ToString + "|"
                            intHigherPayPeriod = objLUPayFrequency.PKLUPayFrequency
                        End If

                        If objLUPayFrequency.PayFrequency.ToUpper = "ANNUAL" Then
                            strPayFrequencies &= objLUPayFrequency.PKLUPayFrequency.ToString + "|"
                            intHigherPayPeriod = objLUPayFrequency.PKLUPayFrequency
                        End If

                    Else
                        If objLUPayFrequency.PayFrequency.ToUpper = vstrPayFrequency.ToUpper Then
                            strPayFrequencies = objLUPayFrequency.PKLUPayFrequency.ToString
                            intHigherPayPeriod = objLUPayFrequency.PKLUPayFrequency
                            Exit For
                        End If
                    End If
                Next
            End If

            ' Only employees of the current company are read; if this lookup fails, the file holds
            ' just the header and is still reported as exported.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", _
                                                    "Company", _
                                                    gobjGlobalData.CurrentCompany.PKCompany, _
                                                    colEmployees, _
                                                    "") Then

                ' Maximum is the full employee count, but the value advances only for employees
                ' not excluded, which is why the bar is pushed to its maximum after the loop.
                Me.ProgressBar1.Visible = True
                Me.ProgressBar1.Minimum = 0
                Me.ProgressBar1.Maximum = colEmployees.Count

                ' Employees share the period parameters, the open writer and the reused helper
                ' objects, so anything one iteration changes in them is seen by the next.
                For Each objEmployee In colEmployees.CollectionObj

                    ' skip employees excluded from auto-enrolment
                    If objEmployee.ExludedFromAE = False Then
                        intCount += 1
                        Me.ProgressBar1.Value = intCount

                        blnprocesscase = False

                        blnError = True

                        ' For MEMBERSHIP, both ends of the range become the period in cboStart.
                        ' The text is converted implicitly to Integer, so non-numeric text raises
                        ' an error that the Catch below reports. The parameters stay overwritten
                        ' for all later employees.
                        If vstrFileType = "MEMBERSHIP" Then
                            vintStartPeriod = cboStart.Text
                            vintEndPeriod = cboStart.Text
                        End If

                        colPays = New clsPays
                        ' Fetches the employee's pays from vintStartPeriod onward; the loop below
                        ' drops those after vintEndPeriod. An employee with none takes the Else
                        ' branch further down.
                        gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, vintStartPeriod, colPays)

                        If colPays.Count > 0 Then
                            For Each objPay In colPays.CollectionObj

                                ' Inclusive range on PayWM: with start 3 and end 5, pays for
                                ' periods 3, 4 and 5 pass.
                                If objPay.PayWM >= vintStartPeriod And objPay.PayWM <= vintEndPeriod Then

                                    ' A text containment test of the pay's frequency ID against
                                    ' strPayFrequencies, not a comparison with each listed ID.
                                    If strPayFrequencies.Contains(objPay.FKLUPayFrequency.ToString) Then
                                        intPayPeriod = cboStart.Text
                                        ' The PRP definition, together with the pay date, tax
                                        ' period, frequency and employee, gives the lower and
                                        ' upper bounds of the pay reference period. These bounds,
                                        ' left in datLowerPayPeriodEnd and datHigherPayPeriodEnd,
                                        ' drive the postponement date and the leaver tests below.
                                        Call objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinitionFromPRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                                        Call objPensionFund.GetPayReferencePeriod(objPay.PayDate, _
                                                                              datLowerPayPeriodEnd, _
                                                                              datHigherPayPeriodEnd, _
                                                                              objEmployee.FKLUPayFrequency, _
                                                                              objPay.TaxWM, _
                                                                              objEmployee.PKEmployee, _
                                                                              enmPRPDefinitionFromPRPalignedToTaxperiod, _
                                                                              gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, _
                                                                              gobjGlobalData.CurrentCompany.PKCompany)

                                        ' The lower bound of the pay reference period is exported
                                        ' as the postponement date, with a two-digit day and month
                                        ' and a four-digit year.
                                        strPostponementdate = datLowerPayPeriodEnd.ToString("dd/MM/yyyy")
                                        ' Pads the tax week or month to two digits by prefixing a
                                        ' zero and keeping the last two characters: 5 gives "05",
                                        ' 12 gives "12".
                                        strPayrollNumber = Strings.Right("0" & objPay.TaxWM.ToString, 2)
                                        strPayFrequencyI = ""

                                        colLUPayFrequencys = New clsLUPayFrequencys

                                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPay.FKLUPayFrequency, colLUPayFrequencys) Then
                                            ' Item(1) takes the first entry returned for the key.
                                            ' The Select both sets the shared
                                            ' gobjGlobalData.PayFrequency and picks the label
                                            ' written to the file; an unlisted frequency leaves
                                            ' the label empty and the global unchanged.
                                            objLUPayFrequency = colLUPayFrequencys.Item(1)

                                            Select Case objLUPayFrequency.PayFrequency.ToUpper
                                                Case "WEEKLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                                                    strPayFrequencyI = "Weekly"
                                                Case "2-WEEKLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                                                    strPayFrequencyI = "Fortnightly"
                                                Case "4-WEEKLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                                                    strPayFrequencyI = "Four Weekly"
                                                Case "MONTHLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                                                    strPayFrequencyI = "Monthly"
                                                Case "QUARTERLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                                                    strPayFrequencyI = "Quarterly"
                                                Case "HALF-YEARLY"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                                                    strPayFrequencyI = "Half Yearly"
                                                Case "ANNUAL"
                                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                                                    strPayFrequencyI = "Annualy"
                                            End Select


                                        End If


                                        ' Fund figures restart at "0.00" for each pay, so values
                                        ' from the previous pay never carry over.
                                        ' objPayPensionFund is cleared so that the later test sees
                                        ' Nothing when this pay has no fund rows.
                                        colPayPensionFunds = New clsPayPensionFunds
                                        objPayPensionFund = Nothing
                                        ' initialise pension fund variables
                                        strEePercent = "0.00"
                                        strEmployeesAVC = "0.00"
                                        strMPEE = "0.00"
                                        strErPercent = "0.00"
                                        strMPER = "0.00"
                                        strEErpensionablePay = "0.00"

                                        ' Set up pension fund details for the pay period
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", objPay.PKPay, colPayPensionFunds, "") Then
                                            ' When several rows are flagged AEPension, the last
                                            ' one visited supplies the figures; rows not flagged
                                            ' leave the zeros in place.
                                            For Each objPayPensionFund In colPayPensionFunds.CollectionObj
                                                If objPayPensionFund.AEPension Then
                                                    ' The format gives at least one integer digit and
                                                    ' exactly two decimals, so 12.5 becomes "12.50" and
                                                    ' 0.5 becomes "0.50".
                                                    strMPEE = objPayPensionFund.MPEE.ToString("################0.00")
                                                    strMPER = objPayPensionFund.MPER.ToString("################0.00")
                                                    strEePercent = objPayPensionFund.EePercent.ToString("################0.00")
                                                    strErPercent = objPayPensionFund.ErPercent.ToString("################0.00")
                                                    strEmployeesAVC = objPayPensionFund.EmpAVCValue.ToString("################0.00")
                                                    strEErpensionablePay = objPayPensionFund.EePensionablePay.ToString("################0.00")
                                                End If
                                            Next
                                        End If

                                        ' get the employee's gross pay for the period
                                        strGrossPay = objPay.GrossPay.ToString("################0.00")
                                        blnprocesscase = False

                                        ' Leave dates after the 1800 sentinel count as real.
                                        ' Anyone who left before the company's DutyStart is only
                                        ' counted and gets no row for this pay.
                                        If objEmployee.LeaveDate > #1/1/1800# And
                                    objEmployee.LeaveDate < gobjGlobalData.CurrentCompany.DutyStart Then
                                            intleaverstartcount += 1

                                        Else
                                            ' A leave date inside the pay reference period sets
                                            ' the flag and the count; the row decision below does
                                            ' not read this flag.
                                            If objEmployee.LeaveDate >= datLowerPayPeriodEnd And
                                        objEmployee.LeaveDate <= datHigherPayPeriodEnd Then

                                                blnprocesscase = True
                                                intleaverstartcount += 1

                                            End If

                                            ' Writes the row when there is no leave date (on or
                                            ' before the 1901 sentinel) or the leave date is on or
                                            ' after the period's lower bound. Earlier leavers are
                                            ' written only when chkIncludeAllWorkers is ticked or
                                            ' when the fund row has a contribution.
                                            If (objEmployee.LeaveDate <= #1/1/1901#) Or (objEmployee.LeaveDate >= datLowerPayPeriodEnd) Then
                                                WriteNOWRow(srdWriter, objEmployee, colLUTitles, strPostponementdate, strPayrollNumber, strPayFrequencyI, strMPEE,
                                                                strMPER, strEePercent, strErPercent, strEmployeesAVC, strEErpensionablePay, strGrossPay, vstrFileType)

                                            ElseIf chkIncludeAllWorkers.Checked = True Then
                                                WriteNOWRow(srdWriter, objEmployee, colLUTitles, strPostponementdate, strPayrollNumber, strPayFrequencyI, strMPEE,
                                                                strMPER, strEePercent, strErPercent, strEmployeesAVC, strEErpensionablePay, strGrossPay, vstrFileType)

                                            Else
                                                ' This tests objPayPensionFund, which is the last
                                                ' fund row visited by the loop above, whether or not
                                                ' that row was flagged AEPension. It is Nothing when
                                                ' this pay has no fund rows.
                                                If Not objPayPensionFund Is Nothing Then
                                                    ' Uses the raw MPEE and MPER amounts, so a
                                                    ' contribution above zero on either side is enough
                                                    ' to write the row.
                                                    If objPayPensionFund.MPEE > 0 Or objPayPensionFund.MPER > 0 Then
                                                        WriteNOWRow(srdWriter, objEmployee, colLUTitles, strPostponementdate, strPayrollNumber, strPayFrequencyI, strMPEE,
                                                                strMPER, strEePercent, strErPercent, strEmployeesAVC, strEErpensionablePay, strGrossPay, vstrFileType)

                                                    End If
                                                End If

                                            End If
                                        End If

                                    Else
                                        ' Pays inside the period range whose frequency is not in
                                        ' strPayFrequencies are only counted.
                                        intOthercount += 1

                                    End If

                                End If

                            Next

                        Else

                            ' No pays from the start period onward, so the frequency comes from
                            ' the employee record. Any row written here carries zero amounts for
                            ' the period picked in cboStart.
                            strPayFrequencyI = ""
                            colLUPayFrequencys = New clsLUPayFrequencys

                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objEmployee.FKLUPayFrequency,
                                                                 colLUPayFrequencys) Then
                                objLUPayFrequency = colLUPayFrequencys.Item(1)

                                Select Case objLUPayFrequency.PayFrequency.ToUpper
                                    Case "WEEKLY"
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                                        strPayFrequencyI = "Weekly"
                                    Case "2-WEEKLY"
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                                        strPayFrequencyI = "Fortnightly"
                                    Case "4-WEEKLY"
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                                        strPayFrequencyI = "Four Weekly"
                                    Case "MONTHLY"
                                        blnError = True
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                                        strPayFrequencyI = "Monthly"
                                    Case "QUARTERLY"
                                        blnError = True
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                                        strPayFrequencyI = "Quarterly"
                                    Case "HALF-YEARLY"
                                        blnError = True
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                                        strPayFrequencyI = "Half Yearly"
                                    Case "ANNUAL"
                                        blnError = True
                                        gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                                        strPayFrequencyI = "Annualy"
                                End Select

                            End If

                            ' Goes on only when the name matches the chosen frequency exactly.
                            ' With MONTHLY chosen, an employee set to quarterly, half-yearly or
                            ' annual who has no pays gets no row here.
                            If objLUPayFrequency.PayFrequency.ToUpper = vstrPayFrequency.ToUpper Then
                                ' Takes the period number from cboStart, padded to two digits: "7"
                                ' gives "07" and an intPayPeriod of 7.
                                strPayrollNumber = Strings.Right("0" & cboStart.Text, 2)
                                intPayPeriod = CInt(strPayrollNumber)

                                ' Moves the period to the end of its pay cycle. Odd fortnightly
                                ' periods go up by one, so 7 becomes 8. Four-weekly periods go up
                                ' to the next multiple of four, so 5 gives Int(1.25)*4+4 = 8,
                                ' while 8 stays 8.
                                If strPayFrequencyI = "Fortnightly" Or strPayFrequencyI = "Four Weekly" Then
                                    If strPayFrequencyI = "Fortnightly" Then
                                        If intPayPeriod Mod 2 = 0 Then
                                            'Is even
                                        Else
                                            'Is odd
                                            intPayPeriod = intPayPeriod + 1
                                        End If
                                    Else
                                        If intPayPeriod Mod 4 = 0 Then
                                        Else
                                            intPayPeriod = CInt(Int(intPayPeriod / 4) * 4 + 4)
                                        End If
                                    End If
                                End If

                                ' The payslip date depends on gobjGlobalData.PayFrequency, which
                                ' the Select above sets, so that lookup has to run first.
                                datPayslipDate = GetPayslipdateForPayPeriod(intPayPeriod, gobjGlobalData.PayFrequency)
                                Call objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinitionFromPRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

                                ' Uses the pay-side reference period method rather than the
                                ' pension fund one. It passes the cboStart text as the tax period
                                ' and the lookup's own frequency ID.
                                Call objTALMEVIKPay.GetPayReferencePeriod(datPayslipDate,
                                                                    datLowerPayPeriodEnd,
                                                                    datHigherPayPeriodEnd,
                                                                    objLUPayFrequency.PKLUPayFrequency,
                                                                    cboStart.Text,
                                                                    objEmployee.PKEmployee,
                                                                    enmPRPDefinitionFromPRPalignedToTaxperiod,
                                                                    gobjGlobalData.CurrentCompany.PKCompany)

                                ' Every amount is zero because no pay lies behind this row; only
                                ' the postponement date comes from the calculated period.
                                strPostponementdate = datLowerPayPeriodEnd.ToString("dd/MM/yyyy")
                                strMPEE = "0.00"
                                strMPER = "0.00"
                                strEePercent = "0.00"
                                strErPercent = "0.00"
                                strEmployeesAVC = "0.00"
                                strEErpensionablePay = "0.00"
                                strGrossPay = "0.00"

                                ' CONTRIBUTION files leave out workers with no pay unless
                                ' chkIncludeAllWorkers is ticked; every other file type goes on to
                                ' the leaver test.
                                If vstrFileType = "CONTRIBUTION" And chkIncludeAllWorkers.Checked = False Then
                                Else

                                    ' An employee whose DateSetToLeft is set and falls outside
                                    ' this pay reference period is counted and skipped. One with
                                    ' no such date, or whose date falls inside the period, is
                                    ' written.
                                    If objEmployee.DateSetToLeft > #1/1/1800# And
                                    Not (objEmployee.DateSetToLeft >= datLowerPayPeriodEnd And
                                    objEmployee.DateSetToLeft <= datHigherPayPeriodEnd) Then
                                        intleaverstartcount += 1

                                    Else
                                        If objLUPayFrequency.PayFrequency.ToUpper = vstrPayFrequency.ToUpper Then
                                            WriteNOWRow(srdWriter, objEmployee, colLUTitles, strPostponementdate, strPayrollNumber, strPayFrequencyI, strMPEE,
                                                            strMPER, strEePercent, strErPercent, strEmployeesAVC, strEErpensionablePay, strGrossPay, vstrFileType)

                                        End If

                                    End If
                                End If
                            End If

                        End If

                    End If

                Next

                ' The bar is filled and hidden only when the employee lookup succeeded, the same
                ' branch that showed it.
                Me.ProgressBar1.Value = colEmployees.Count
                Me.ProgressBar1.Visible = False


            End If

            ' close output file
            srdWriter.Close()

            DisplayInformationMessage("File has been exported.")
            WriteNOWFile = True

            ' catch errors
        Catch exp As Exception

            ' Only errors whose source is "NORSAVEL" are re-tagged with this form and method name.
            ' Errors are shown to the user and the function returns False.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & _
                                        System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
            ' The caller sees False; rows already written before the error remain in the file once
            ' the Finally closes it.
            WriteNOWFile = False

        Finally

            ' Closes the file on the error path as well; on success it was already closed above,
            ' and a second Close on a StreamWriter has no further effect.
            If srdWriter IsNot Nothing Then srdWriter.Close()

        End Try

    End Function


#Region " Properties "

    ''' <summary>
    ''' Read by EnableControls to decide which option groups are shown; a value it does not
    ''' recognise gets the default layout.
    ''' </summary>
    Property PensionProvider() As String
        Get
            PensionProvider = mstrPensionProvider
        End Get
        Set(ByVal Value As String)
            mstrPensionProvider = Value
        End Set
    End Property

    Property FKBeneficiary() As String
        Get
            FKBeneficiary = mintFKBeneficiary
        End Get
        Set(ByVal Value As String)
            mintFKBeneficiary = Value
        End Set
    End Property

    ''' <summary>
    ''' Set False while Initialise runs and True only once PopulateForm has completed, so it stays
    ''' False if population fails.
    ''' </summary>
    Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal vblnPopulated As Boolean)
            mblnPopulated = vblnPopulated
        End Set
    End Property

#End Region

#Region " Functions "


    ''' <summary>
    ''' Always returns True, because the Finally block sets the result even after an error. Callers
    ''' must read Populated to know whether the form was filled.
    ''' </summary>
    Private Function Initialise() As Boolean


        ' Description: Form level initialise function.
        ' 1/ initialises the form.
        ' 2/ populates the form with values from the database

        Try

            Me.Populated = False
            ' format the form
            Call DisplayFormIcon(Me)

            Call PopulateForm()

            ' return values
            Me.Populated = True

        Catch exErr As Exception
            ' error handler
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & _
                             System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)

        Finally

            Initialise = True

        End Try
    End Function

#End Region

#Region " Subroutines "


    ''' <summary>
    ''' Chooses which option groups are visible from PensionProvider, case-insensitively. NEST and
    ''' unknown providers show GroupBox2 without chkUseStaffNo, NOW shows it with chkUseStaffNo,
    ''' PEOPLES swaps in grpPeoplesPension, and PAPDIS hides both groups.
    ''' </summary>
    Private Sub EnableControls()
        ' Description: enables/disables appropriate form controls 

        On Error GoTo ErrLabel

        Select Case Me.PensionProvider.ToUpper
            Case "NEST"

                GroupBox2.Visible = True
                grpPeoplesPension.Visible = False
                chkUseStaffNo.Visible = False
            Case "NOW"
                GroupBox2.Visible = True
                grpPeoplesPension.Visible = False
                chkUseStaffNo.Visible = True
            ' The Peoples group is brought in front of the form's other controls and defaults to
            ' the full-file assessment option.
            Case "PEOPLES"
                GroupBox2.Visible = False
                grpPeoplesPension.Visible = True
                grpPeoplesPension.BringToFront()
                Me.optPeoplesFullFileAssess.Checked = True

            ' chkUseStaffNo is not touched here, so it keeps whatever visibility it had before.
            Case "PAPDIS"
                Me.GroupBox2.Visible = False
                grpPeoplesPension.Visible = False
            Case Else
                GroupBox2.Visible = True
                grpPeoplesPension.Visible = False
                chkUseStaffNo.Visible = False
        End Select

' The normal path leaves before reaching the handler below.
Finish:
        Exit Sub
ErrLabel:
        ' Errors, including the one raised when PensionProvider is Nothing and ToUpper is called
        ' on it, are passed back to the caller rather than shown here. The source is re-tagged
        ' only when it was NORSAVEL.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelectPensionExport.EnableControls"
        End If
        ' raise error to caller
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub


#End Region

#End Region

End Class
