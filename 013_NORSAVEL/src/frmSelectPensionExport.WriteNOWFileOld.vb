' Writes a comma-separated pension export for the current company's employees. It writes a fixed
' 36-column header, then at most one line per employee, built from the employee record, the pays
' in a tax-period range, the pension fund amounts on those pays and the auto-enrolment history.
' For the "MEMBERSHIP" file type the range is narrowed per employee to their last tax period;
' other types use the range passed in. A line is written only when the employee's auto-enrolment
' pension fund leads, through its beneficiary, to a beneficiary type of exactly "NOW", which also
' supplies the three code columns. Along the way it drives ProgressBar1, reads cboStart and
' overwrites gobjGlobalData.PayFrequency.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.IO
Imports GalneRen
Imports VELRERIX.clsEmployees
Imports GalneRen.AutoEnrolment.Enums

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vstrFile is opened for writing, vstrFileType picks the period rule, and vintStartPeriod and
    ''' vintEndPeriod bound objPay.TaxWM inclusively. The result stays at the Boolean default of
    ''' False when an exception is caught, because it is set to True only after the stream has been
    ''' closed and the message shown.
    ''' </summary>
    Private Function WriteNOWFileOld(ByVal vstrFile As String, ByVal vstrFileType As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer) As Boolean

        ' Reset to False for each employee and set True only when the NOW beneficiary chain
        ' resolves; it alone decides whether the built line reaches the file.
        Dim blnRowOK As Boolean
        Dim blnMemberRow As Boolean
        ' True when the employee's pays should be read. It turns False only for a "MEMBERSHIP"
        ' export where the employee has no positive last tax period.
        Dim blnScheme2PaysRecord As Boolean
        Dim objAEGroups As clsAEGroups
        Dim objAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim objBeneficiarys As clsBeneficiarys
        Dim objBeneficiaryTypes As clsBeneficiaryTypes
        Dim objEmployees As clsEmployees

        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim objLUTitles As clsLUTitles
        Dim objPaymentSources As clsPaymentSources
        Dim objPayPensionFunds As clsPayPensionFunds
        Dim objPays As clsPays
        Dim objPensionFunds As clsPensionFunds
        Dim dblTotalGross As Double, dblTotalEERate As Double, dblTotalERRate As Double, dblTotalAVCRate As Double
        Dim strCritEndDate As Date
        Dim datprevdate As Date, datcurrdate As Date
        Dim dblStartOT As Date
        Dim intPeriodCounter As Integer
        Dim intPayPeriodLimit As Integer
        Dim enmOldRecordType As modEnums.qgPensionNOWRecordType
        Dim intMapCounter1 As Integer
        Dim intRecordCount As Integer
        Dim objAutoEnrolHistory As clsAutoEnrolHistory
        Dim objBeneficiary As clsBeneficiary
        Dim objBeneficiaryType As clsBeneficiaryType
        Dim objEmployee As clsEmployee
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim objPay As clsPay
        Dim objPayPensionFund As clsPayPensionFund
        Dim objPensionFund As clsPensionFund

        Dim strFileName As String
        Dim strFileHeader As String = ""
        Dim strFileContents As String
        Dim strForename1 As String
        Dim strForename2 As String
        Dim strPensionError As String
        Dim strSecondForename As String
        Dim strSubstring As String
        Dim strLine As String
        Dim strPensionerReference As String
        Dim strSalaryIndicator As String
        Dim strTitle As String
        Dim strLastName As String
        Dim strNINO As String
        Dim strPeriodEndDate As String = ""
        Dim strJoinDate As String
        Dim strDateOfBirth As String
        Dim strGender As String
        Dim strPayPeriod As String
        Dim strRemittanceIndicator As String
        Dim strWorkPostcode As String
        Dim strContributionIndicator As String
        Dim strAddressLine1 As String
        Dim strAddressLine2 As String
        Dim strAddressLine3 As String
        Dim strAddressLine4 As String
        Dim strAddressLine5 As String
        Dim strLeaveDate As String
        Dim strLeaveReason As String
        Dim strComenceContributionsFlag As String
        Dim strLocationsWorkPlace As String
        Dim strStatus As String
        Dim strBankSortCode As String
        Dim strBankAccountNumber As String
        Dim strBankAccountName As String = ""
        Dim strMaternityFlag As String
        Dim strMaternityLeaveStartDate As String
        Dim strMaternityLeaveLength As String
        Dim strPayrollId As String = ""
        Dim strSeparateContractPayrollId As String
        Dim strEarnings As String
        Dim strYearToDateBasic As String
        Dim strYearToDateOT As String
        Dim strYearToDateCommission As String
        Dim strYearToDateBonus As String
        Dim strChildStartDate As String
        Dim strGMP As String
        Dim strEntitlementStartDate As String
        Dim strErRate As String
        Dim strEeRate As String
        Dim strAvcRate As String
        Dim strAePercent As String
        Dim strOptInDate As String
        Dim strOptOutDate As String
        Dim strPartTimeHours As String
        Dim strStartDate As String
        Dim strOTFrequency As String
        Dim strEmailAddress As String
        Dim strNOWCode As String
        Dim strNOWERCode As String
        Dim strNOWSchemeCode As String

        Dim strEnrolledDate As String
        Dim strPensionableEarnings As String
        Dim strAEStatusDate As String
        Dim strDateAdded As String = ""
        Dim strSalatyExchange As String = ""
        Dim strAvcFlag As String = ""

        ' Every text value starts empty here and is not cleared per employee. Any value an
        ' employee's pass does not reach keeps what an earlier employee left, so a field's reset
        ' matters wherever a branch can skip it.
        strFileName = ""
        strFileContents = ""
        strSeparateContractPayrollId = ""
        enmOldRecordType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeNone
        strAEStatusDate = ""
        strNOWCode = ""
        strNOWERCode = ""
        strNOWSchemeCode = ""
        strEeRate = ""
        strErRate = ""
        strPensionerReference = ""
        strStatus = ""
        strNINO = ""
        strLastName = ""
        strTitle = ""
        strForename1 = ""
        strSecondForename = ""
        strForename2 = ""
        strDateOfBirth = ""
        strGender = ""
        strPensionError = ""
        strLeaveDate = ""
        strPayrollId = ""
        strStartDate = ""
        strPayPeriod = ""
        strOTFrequency = ""
        strEnrolledDate = ""
        strEmailAddress = ""
        strAddressLine1 = ""
        strAddressLine2 = ""
        strAddressLine3 = ""
        strAddressLine4 = ""
        strAddressLine5 = ""
        strWorkPostcode = ""
        strRemittanceIndicator = ""
        strContributionIndicator = ""
        strLeaveReason = ""
        strPayPeriod = ""
        strJoinDate = ""
        strSalaryIndicator = ""
        strOptInDate = ""
        strOptOutDate = ""

        strYearToDateBasic = ""
        strYearToDateOT = ""
        strYearToDateCommission = ""
        strYearToDateBonus = ""
        strAvcRate = ""
        strEeRate = ""
        strErRate = ""

        strAePercent = ""
        strPensionableEarnings = ""
        strEarnings = ""

        blnMemberRow = False
        strSubstring = ""

        Dim objStreamWriter1 As StreamWriter = Nothing
        Try
            ' Opening the writer creates the file or replaces an existing one before any data is
            ' read, so a failure later leaves only the lines written so far.
            objStreamWriter1 = New StreamWriter(vstrFile)

            strLine = "H"
            strPensionerReference = "ME"
            strFileHeader = strLine & "," & strSeparateContractPayrollId & "," & strPensionerReference
            ' The 36 column names here are in the same order as the 36 values joined for each
            ' employee further down. A new column must be added in both places at the same
            ' position.
            strFileHeader = "Forename 1,Forename 2,Surname,NINO,STARTDATE,Title,DOB,SEX,PAYROLLNO,PAYSTART,PAYPERIOD,PAYFREQ,ENROL DATE,POSTPONEMENT DATE,ASSESMENT,ADDRESS 1,ADDRESS 2,ADDRESS 3,ADDRESS 4,ADDRESS 5,POSTCODE,EMAIL,SAL SACRIFICE,EE CONTS,ER CONTS,AVCS,OPTIN,OPTOUT,GROSS PAY,EXIT DATE,EE CONT %,ER CONT %,PAY CODE,ER CODE,SCHEME CODE,PENSIONABLE EARNINGS"

            objStreamWriter1.WriteLine(strFileHeader)


            objEmployees = New VELRERIX.clsEmployees

            objLUTitles = New VELRERIX.clsLUTitles

            ' Loads the title lookup collection once, before the employee loop. The per-employee
            ' title lookup later selects into this same collection.
            gobjVELRERIX.TorteTecSelectEntities("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgNone, objLUTitles, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortNone)

            ' Only employees linked to the current company are read. If this selection fails, the
            ' file holds just the header, yet the method still reports success.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees, "") = True Then

                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                ProgressBar1.Maximum = objEmployees.Count

                ' intRecordCount runs from 1 to objEmployees.Count, so the progress value never
                ' passes the maximum set above.
                For Each objEmployee In objEmployees.CollectionObj
                    intRecordCount = intRecordCount + 1
                    ProgressBar1.Value = intRecordCount

                    blnRowOK = False
                    blnScheme2PaysRecord = True

                    ' For "MEMBERSHIP" both bounds become the employee's LastTaxWM, so only a pay
                    ' in that single period matches. Because the parameters are ByVal, this
                    ' narrowing never reaches the caller, and every employee sets the bounds
                    ' afresh.
                    If vstrFileType = "MEMBERSHIP" Then
                        vintStartPeriod = objEmployee.LastTaxWM
                        vintEndPeriod = objEmployee.LastTaxWM
                        If vintStartPeriod <= 0 Then
                            blnScheme2PaysRecord = False
                        End If
                    Else

                    End If

                    If blnScheme2PaysRecord = True Then

                        objPays = New clsPays
                        ' The pays come from the start period onward. The upper bound is applied
                        ' by the filter inside the loop.
                        If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, vintStartPeriod, objPays) = True Then

                            ' When several pays fall in range, each one overwrites the same
                            ' variables, so the line reflects the last matching pay in collection
                            ' order. If no pay matches, blnRowOK stays False and nothing is
                            ' written for the employee.
                            For Each objPay In objPays.CollectionObj

                                If objPay.TaxWM >= vintStartPeriod And objPay.TaxWM <= vintEndPeriod Then

                                    intPayPeriodLimit = CInt(cboStart.Text)

                                    ' calc all start and end dates for payperiod adn pay freq and create datr for pay period

                                    If ReturnPayPeriodStartAndEnd(objPay.TaxWM, objEmployee.PKEmployee, datcurrdate, datprevdate, 0, PayPeriodPRPType.PayPeriod) = True Then
                                        ' If the period dates cannot be worked out,
                                        ' strPeriodEndDate keeps the text from an earlier pay or
                                        ' employee. The value written is datcurrdate in
                                        ' day/month/year form.
                                        strPeriodEndDate = datcurrdate.ToString("dd/MM/yyyy")
                                    End If

                                    ' Pads the tax period to two characters: period 7 becomes
                                    ' "07", and periods 12 and 53 stay "12" and "53".
                                    strPayPeriod = Strings.Right("0" & objPay.TaxWM.ToString, 2)

                                    strContributionIndicator = ""

                                    objLUPayFrequencys = New clsLUPayFrequencys
                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPay.FKLUPayFrequency, objLUPayFrequencys) = True Then

                                        objLUPayFrequency = objLUPayFrequencys.Item(1)

                                        ' Besides choosing the PAYFREQ text, each case sets the
                                        ' shared gobjGlobalData.PayFrequency. A frequency name not
                                        ' listed leaves the text empty and the shared value
                                        ' unchanged.
                                        Select Case objLUPayFrequency.PayFrequency.ToUpper

                                            Case "WEEKLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                                                strContributionIndicator = "Weekly"
                                            Case "2-WEEKLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                                                strContributionIndicator = "Fortnightly"
                                            Case "4-WEEKLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                                                strContributionIndicator = "Four Weekly"
                                            Case "MONTHLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                                                strContributionIndicator = "Monthly"
                                            Case "QUARTERLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                                                strContributionIndicator = "Quarterly"
                                            Case "HALF-YEARLY"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                                                strContributionIndicator = "Half Yearly"
                                            Case "ANNUAL"
                                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                                                strContributionIndicator = "Annualy"
                                        End Select

                                    End If

                                    ' The amount fields are cleared before each pay, so a pay
                                    ' without an auto-enrolment pension fund row writes empty
                                    ' amount columns rather than the previous pay's figures.
                                    objPayPensionFunds = New clsPayPensionFunds
                                    strEeRate = ""
                                    strErRate = ""
                                    strAvcRate = ""
                                    strAePercent = ""
                                    strAvcFlag = ""
                                    strPensionableEarnings = ""

                                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", objPay.PKPay, objPayPensionFunds, "") = True Then

                                        ' Only the first pension fund row on the pay is used. Its
                                        ' amounts are filled only when that row is flagged
                                        ' AEPension.
                                        objPayPensionFund = objPayPensionFunds.Item(1)

                                        If objPayPensionFund.AEPension = True Then
                                            ' The variable names do not follow the columns. MPEE
                                            ' and MPER go to EE CONTS and ER CONTS, EmpAVCValue
                                            ' (strAvcFlag) goes to AVCS, and EePercent
                                            ' (strAvcRate) and ErPercent (strAePercent) go to EE
                                            ' CONT % and ER CONT %. The format gives at least one
                                            ' integer digit, two decimals and no grouping: 1234.5
                                            ' becomes "1234.50" and 0.456 becomes "0.46".
                                            strEeRate = objPayPensionFund.MPEE.ToString("################0.00")

                                            strErRate = objPayPensionFund.MPER.ToString("################0.00")

                                            strAvcRate = objPayPensionFund.EePercent.ToString("################0.00")

                                            strAePercent = objPayPensionFund.ErPercent.ToString("################0.00")
                                            strAvcFlag = objPayPensionFund.EmpAVCValue.ToString("################0.00")
                                            strPensionableEarnings = objPayPensionFund.EePensionablePay.ToString("################0.00")

                                        End If
                                    End If

                                    ' Gross pay of the matching pay goes to GROSS PAY, using the
                                    ' same two-decimal format as the pension amounts.
                                    strEarnings = objPay.GrossPay.ToString("################0.00")

                                    ' Splits Forenames at spaces. "Anne Marie Louise" gives
                                    ' Forename 1 "Anne", Forename 2 "Marie" and strSecondForename
                                    ' "Louise", and only the first two are written. A leading
                                    ' space gives index 0, which fails the test, so the whole
                                    ' string becomes Forename 1.
                                    intMapCounter1 = objEmployee.Forenames.IndexOf(" ")

                                    If intMapCounter1 > 0 Then
                                        strForename1 = objEmployee.Forenames.Substring(0, intMapCounter1)
                                        strSubstring = objEmployee.Forenames.Substring(intMapCounter1 + 1)

                                        intMapCounter1 = strSubstring.IndexOf(" ")

                                        If intMapCounter1 > 0 Then
                                            strForename2 = strSubstring.Substring(0, intMapCounter1)
                                            strSecondForename = strSubstring.Substring(intMapCounter1 + 1)
                                        Else
                                            strForename2 = strSubstring
                                            strSecondForename = ""
                                        End If

                                    Else
                                        strForename1 = objEmployee.Forenames
                                        strForename2 = ""
                                        strSecondForename = ""
                                    End If

                                    ' Names are cut to 32 characters. The test uses the trimmed
                                    ' length, but the cut is taken from the untrimmed value, so
                                    ' leading spaces count toward the 32.
                                    If strForename1.Trim.Length > 32 Then
                                        strForename1 = strForename1.Substring(0, 32)
                                    End If

                                    If strForename2.Trim.Length > 32 Then
                                        strForename2 = strForename2.Substring(0, 32)
                                    End If

                                    strLastName = objEmployee.Surname

                                    If strLastName.Trim.Length > 32 Then
                                        strLastName = strLastName.Substring(0, 32)
                                    End If

                                    strNINO = objEmployee.NINumber
                                    strJoinDate = objEmployee.JoinDate.ToString("dd/MM/yyyy")
                                    strTitle = ""

                                    ' Title is left blank when the lookup by FKLUTitle fails.
                                    ' Otherwise the first item's Title is used.
                                    If gobjVELRERIX.TorteTecSelectEntity("LUTitle", objEmployee.FKLUTitle, objLUTitles) = True Then

                                        strTitle = objLUTitles.Item(1).Title
                                    End If

                                    strDateOfBirth = objEmployee.DOB.ToString("dd/MM/yyyy")

                                    ' Only 0 and 1 are mapped. Any other value leaves strGender
                                    ' empty.
                                    strGender = ""
                                    If objEmployee.Gender = 0 Then
                                        strGender = "M"
                                    ElseIf objEmployee.Gender = 1 Then
                                        strGender = "F"
                                    End If

                                    strPayrollId = objEmployee.IRPRNumber

                                    strStartDate = ""
                                    objAutoEnrolHistorys = New clsAutoEnrolHistorys
                                    ' STARTDATE of the auto-enrolment takes the first history
                                    ' entry of type EmployeeAutoEnroled, in collection order.
                                    ' Later entries of that type are ignored, and the column is
                                    ' blank when there is none.
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", objEmployee.PKEmployee, objAutoEnrolHistorys, "") = True Then

                                        For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                                            If objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnroled Then
                                                strStartDate = objAutoEnrolHistory.TypeDate.ToString("dd/MM/yyyy")

                                                Exit For
                                            End If
                                        Next
                                    End If

                                    ' Takes the later of the two postponement dates. With Option
                                    ' Strict Off the Date is converted implicitly to text, so this
                                    ' column follows the default Date-to-String conversion instead
                                    ' of the dd/MM/yyyy format used by the other date columns.
                                    If objEmployee.EJPostponementDate > objEmployee.WorkerPostponeDate Then
                                        strEnrolledDate = objEmployee.EJPostponementDate
                                    Else
                                        strEnrolledDate = objEmployee.WorkerPostponeDate
                                    End If

                                    ' The category number is turned into the ASSESMENT column
                                    ' text: 1 gives "Entitled Worker", 2 "Non-Eligible Jobholder",
                                    ' 3 "Eligible Jobholder", and any other value, including 0,
                                    ' gives "Worker".
                                    Select Case objEmployee.AECategory

                                        Case 1
                                            strSalaryIndicator = "Entitled Worker"
                                        Case 3
                                            strSalaryIndicator = "Eligible Jobholder"
                                        Case 2
                                            strSalaryIndicator = "Non-Eligible Jobholder"
                                        Case Else
                                            strSalaryIndicator = "Worker"

                                    End Select

                                    strAddressLine1 = objEmployee.Address1

                                    If strAddressLine1.Trim.Length > 34 Then
                                        strAddressLine1 = strAddressLine1.Substring(0, 34)
                                    End If


                                    strAddressLine2 = objEmployee.Address2

                                    If strAddressLine2.Trim.Length > 34 Then
                                        strAddressLine2 = strAddressLine2.Substring(0, 34)
                                    End If

                                    strAddressLine3 = objEmployee.Address3

                                    If strAddressLine3.Trim.Length > 34 Then
                                        strAddressLine3 = strAddressLine3.Substring(0, 34)
                                    End If

                                    strAddressLine4 = objEmployee.Address4

                                    If strAddressLine4.Trim.Length > 34 Then
                                        strAddressLine4 = strAddressLine4.Substring(0, 34)
                                    End If

                                    ' ADDRESS 5 is always written empty.
                                    strAddressLine5 = ""


                                    strWorkPostcode = objEmployee.Postcode

                                    strEmailAddress = objEmployee.EmailAddress

                                    ' Email is cut to 100 characters.
                                    If strEmailAddress.Trim.Length > 100 Then
                                        strEmailAddress = strEmailAddress.Substring(0, 100)
                                    End If

                                    ' SAL SACRIFICE defaults to "N" and becomes "Y" only when an
                                    ' auto-enrolment pension is found for the employee with
                                    ' SalaryExchange set.
                                    strSalatyExchange = "N"

                                    objEmployeePensionFund = New VELRERIX.clsEmployeePensionFund

                                    ' The export eligibility chain runs from the employee's
                                    ' auto-enrolment pension to its PensionFund, then its
                                    ' Beneficiary, then its BeneficiaryType. A failed lookup at
                                    ' any step leaves blnRowOK False, so the employee is skipped.
                                    If ReturnEmployeeAEPension(objEmployee.PKEmployee, objEmployeePensionFund) = True Then

                                        objPensionFunds = New clsPensionFunds

                                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPensionFunds) = True Then

                                            objPensionFund = objPensionFunds.Item(1)
                                            objBeneficiarys = New clsBeneficiarys
                                            If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPensionFund.FKBeneficiary, objBeneficiarys) = True Then

                                                objBeneficiary = objBeneficiarys.Item(1)

                                                objBeneficiaryTypes = New clsBeneficiaryTypes
                                                If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBeneficiary.FKBeneficiaryType, objBeneficiaryTypes) = True Then
                                                    ' An exact, case-sensitive match on "NOW" is
                                                    ' required. Only then are the pay, employer and
                                                    ' scheme codes copied from the fund and the line
                                                    ' allowed.
                                                    If objBeneficiaryTypes.Item(1).BeneficiaryType = "NOW" Then

                                                        strNOWCode = objPensionFund.NOWPayCode
                                                        strNOWERCode = objPensionFund.NOWERCode
                                                        strNOWSchemeCode = objPensionFund.NOWSchemeCode
                                                        blnRowOK = True
                                                    End If
                                                End If

                                            End If

                                        End If

                                        ' Salary exchange is checked whether or not the
                                        ' beneficiary chain succeeded, as long as the
                                        ' auto-enrolment pension itself was found.
                                        If objEmployeePensionFund.SalaryExchange = True Then
                                            strSalatyExchange = "Y"
                                        End If

                                    End If

                                    ' The opt-in, opt-out and exit dates are formatted from the
                                    ' employee record on every matching pay, whatever their
                                    ' values.
                                    strOptInDate = objEmployee.OptInEnrolment.ToString("dd/MM/yyyy")
                                    strOptOutDate = objEmployee.JobholderOptOut.ToString("dd/MM/yyyy")
                                    strLeaveDate = objEmployee.LeaveDate.ToString("dd/MM/yyyy")
                                End If

                            Next

                        End If
                    Else
                        ' This branch is taken only for a "MEMBERSHIP" export when the employee
                        ' has no positive last tax period. Its pay frequency comes from the
                        ' employee record instead of a pay. Only the pay branch can set blnRowOK,
                        ' so an employee on this branch gets no line in the file.
                        strPeriodEndDate = ""
                        strPayPeriod = ""
                        strContributionIndicator = ""

                        objLUPayFrequencys = New clsLUPayFrequencys
                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objEmployee.FKLUPayFrequency, objLUPayFrequencys) = True Then

                            objLUPayFrequency = objLUPayFrequencys.Item(1)

                            Select Case objLUPayFrequency.PayFrequency.ToUpper

                                Case "WEEKLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                                    strContributionIndicator = "Weekly"
                                Case "2-WEEKLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                                    strContributionIndicator = "Fortnightly"
                                Case "4-WEEKLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                                    strContributionIndicator = "Four Weekly"
                                Case "MONTHLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                                    strContributionIndicator = "Monthly"
                                Case "QUARTERLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                                    strContributionIndicator = "Quarterly"
                                Case "HALF-YEARLY"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                                    strContributionIndicator = "Half Yearly"
                                Case "ANNUAL"
                                    gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                                    strContributionIndicator = "Annualy"
                            End Select

                        End If
                        ' The amount columns are set to "0.00" here, instead of the empty values
                        ' used when a pay has no auto-enrolment pension row.
                        strEeRate = "0.00"
                        strErRate = "0.00"
                        strAvcRate = "0.00"

                        strAePercent = "0.00"
                        strAvcFlag = "0.00"
                        strPensionableEarnings = "0.00"
                        strEarnings = "0.00"

                    End If
                    ' The line is rebuilt from scratch for each employee. Its values are taken by
                    ' position in the header's column order, with no quoting or escaping.
                    strFileContents = ""


                    strFileContents = strFileContents & strForename1 & ","
                    strFileContents = strFileContents & strForename2 & ","
                    strFileContents = strFileContents & strLastName & ","
                    strFileContents = strFileContents & strNINO & ","
                    strFileContents = strFileContents & strJoinDate & ","
                    strFileContents = strFileContents & strTitle & ","
                    strFileContents = strFileContents & strDateOfBirth & ","
                    strFileContents = strFileContents & strGender & ","
                    strFileContents = strFileContents & strPayrollId & ","      'payroll number
                    strFileContents = strFileContents & strPeriodEndDate & ","      'start date
                    strFileContents = strFileContents & strPayPeriod & ","          'pay period
                    strFileContents = strFileContents & strContributionIndicator & ","  'pay frequency
                    strFileContents = strFileContents & strStartDate & ","
                    strFileContents = strFileContents & strEnrolledDate & ","
                    strFileContents = strFileContents & strSalaryIndicator & ","
                    strFileContents = strFileContents & strAddressLine1 & ","
                    strFileContents = strFileContents & strAddressLine2 & ","
                    strFileContents = strFileContents & strAddressLine3 & ","
                    strFileContents = strFileContents & strAddressLine4 & ","
                    strFileContents = strFileContents & strAddressLine5 & ","
                    strFileContents = strFileContents & strWorkPostcode & ","
                    strFileContents = strFileContents & strEmailAddress & ","
                    strFileContents = strFileContents & strSalatyExchange & ","
                    strFileContents = strFileContents & strEeRate & ","
                    strFileContents = strFileContents & strErRate & ","
                    ' strAvcFlag carries EmpAVCValue into the AVCS column. strAvcRate and
                    ' strAePercent, further along, carry the employee and employer percentages.
                    strFileContents = strFileContents & strAvcFlag & ","
                    strFileContents = strFileContents & strOptInDate & ","
                    strFileContents = strFileContents & strOptOutDate & ","
                    strFileContents = strFileContents & strEarnings & ","  'time to date gross
                    strFileContents = strFileContents & strLeaveDate & ","
                    strFileContents = strFileContents & strAvcRate & ","
                    strFileContents = strFileContents & strAePercent & ","
                    strFileContents = strFileContents & strNOWCode & ","
                    strFileContents = strFileContents & strNOWERCode & ","
                    strFileContents = strFileContents & strNOWSchemeCode & ","
                    strFileContents = strFileContents & strPensionableEarnings


                    ' Only lines that passed the NOW beneficiary check are written.
                    ' intPeriodCounter counts those lines, not the employees read.
                    If blnRowOK = True Then
                        objStreamWriter1.WriteLine(strFileContents)
                        intPeriodCounter = intPeriodCounter + 1
                    End If


                Next

                ' Fills the bar and then hides it, so the form shows no leftover progress after
                ' the loop.
                ProgressBar1.Value = objEmployees.Count
                ProgressBar1.Visible = False

            End If

            ' The writer is closed before the success message. If closing fails, the error path
            ' runs instead and the result stays False.
            objStreamWriter1.Close()
            DisplayInformationMessage("File has been exported.")
            WriteNOWFileOld = True

        Catch ex As System.Exception
            ' Only errors raised from NORSAVEL are renamed, so the message names this method as
            ' their source.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelectPensionExport." & System.Reflection.MethodInfo.GetCurrentMethod().Name
            ' The shared Err object is filled from the caught exception and shown to the user.
            ' Nothing is rethrown, so the caller learns of the failure only from the False result.
            DisplayErrorMessage(Err)
        Finally
            ' Dispose runs on both paths. After a failure it releases the file handle and flushes
            ' any lines still buffered. After a successful Close it has no further effect.
            If objStreamWriter1 IsNot Nothing Then objStreamWriter1.Dispose()
        End Try

    End Function


End Class
