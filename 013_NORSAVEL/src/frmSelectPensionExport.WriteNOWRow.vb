' Builds one comma-separated employee row for a pension export and writes it to the caller's
' StreamWriter only when the row qualifies. WriteNOWRow reads name, address and date fields from
' the employee, takes pay and contribution figures as ready-made strings, and works out a
' postponement date and an auto-enrolment category. It walks from the employee's pension record
' through the fund, beneficiary and beneficiary-type lookups, and the last of these decides
' whether the row may be written at all. Form check boxes and option buttons also decide which
' employees count and which employee number is used.
Imports DORVAVO
Imports VELRERIX
Imports GalneRen.Generic.Enums
Imports GalneRen.Generic
Imports GalneRen.Generic.Enums.Generic
Imports BRASAVEL

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region
#Region " Properties "

#End Region
#Region " Windows Form Designer generated code "

#End Region

#Region " Methods "

        ''' <summary>
        ''' Returns True once the row has been built, whether or not it was written, and returns the
        ''' default False when an exception is caught. AECategory may be written back onto
        ''' vobjEmployee along the way.
        ''' </summary>
        Private Function WriteNOWRow(ByRef robjWriter As System.IO.StreamWriter, ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal vcolLUTitles As VELRERIX.clsLUTitles, ByVal vstrPayStart As String, ByVal vstrPayPeriod As String, ByVal vstrPayFrequency As String, ByVal vstrEEConts As String, ByVal vstrERConts As String, ByVal vstrEEContPercentage As String, ByVal vstrERContPercentage As String, ByVal vstrAVCS As String, ByVal vstrPensionableEarnings As String, ByVal vstrGrossPay As String, ByVal vstrFileType As String) As Boolean

        Dim robjAutoEnrolHistory As BRASAVEL.clsAutoEnrolHistory
        Dim rdstAutoEnrolHistory As Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable
        Dim rrowAutoEnrolHistory As Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow
        ' Set by GetenmPRPDefinitionFromPRPalignedToTaxperiod and then passed on to
        ' GetPayReferencePeriod, so those two calls must stay in this order.
        Dim rintPRPDefinitionID As Integer

        Dim intCounter As Integer
        Dim dblGrossPay As Double
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim colPensionFunds As VELRERIX.clsPensionFunds
        Dim dtmStartDate As DateTime
        Dim dtmEndDate As DateTime
        Dim strForenames1 As String = ""
        Dim strForenames2 As String = ""
        Dim strTemp As String = ""
        Dim strSurname As String = ""
        Dim strNINo As String = ""
        Dim strJoinDate As String = ""
        Dim rstrEnrolReason As String = ""
        Dim strBirthdate As String = ""
        Dim strGender As String = ""
        Dim strEmployeeNumber As String = ""
        Dim strPayStart As String = ""
        Dim strPayPeriod As String = ""
        Dim strPayFrequency As String = ""
        Dim strEnrolmentDate As String = ""
        Dim strPostponementDate As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strAddress3 As String = ""
        Dim strAddress4 As String = ""
        Dim strAddress5 As String = ""
        Dim strPostCode As String = ""
        Dim strEmail As String = ""
        Dim strSalaryExchange As String = ""
        Dim strWorkerCategory As String = ""
        Dim strEEConts As String = ""
        Dim strERConts As String = ""
        Dim strOptInEnrolmentDate As String = ""
        Dim strOptOutDate As String = ""
        Dim strPensionableEmoluments As String = ""
        Dim strPensionableEarnings As String = ""
        Dim strLeaveDate As String = ""
        Dim strEEContPercentage As String = ""
        Dim strERContPercentage As String = ""
        Dim strNOWPaycode As String = ""
        Dim strNOWERcode As String = ""
        Dim strNOWSchemecode As String = ""
        Dim strOutputLine As String = ""

        Dim objCompany As New BRASAVEL.clsCompany
        Dim objPensionFund As New BRASAVEL.clsPensionFund

        Dim objBeneficiary As VELRERIX.clsBeneficiary
        Dim colBeneficiary As VELRERIX.clsBeneficiarys
        Dim colBeneficiaryTypes As VELRERIX.clsBeneficiaryTypes

        ' Becomes True only when the employee's pension fund leads to a beneficiary type whose
        ' name contains "NOW".
        Dim blnWriteRow As Boolean = False
        Dim strAVCS As String = ""

        ' Decides, together with blnWriteRow, whether the row is written. It starts from the
        ' worker category and can then be changed by the form options.
        Dim blnEligibleJobholder As Boolean = False
        ' Set when any enrolment or opt-in date exists, or when Include All Workers is ticked and
        ' no such date exists. It replaces the category test when the contribution option is
        ' selected.
        Dim blnOptInPostponeDate As Boolean = False

        robjAutoEnrolHistory = New BRASAVEL.clsAutoEnrolHistory
        rdstAutoEnrolHistory = New Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable

        Try
            ' Splits Forenames at spaces. For "Anna Maria Louise" the first space is at 4, so the
            ' first forename is "Anna", the rest is "Maria Louise", and the second forename is
            ' "Maria". "Louise" is dropped. A leading space gives index 0, so the whole string
            ' goes into the first forename.
            intCounter = vobjEmployee.Forenames.IndexOf(" ")
            If intCounter > 0 Then
                strForenames1 = vobjEmployee.Forenames.Substring(0, intCounter)
                strTemp = vobjEmployee.Forenames.Substring(intCounter + 1)
                intCounter = strTemp.IndexOf(" ")
                If intCounter > 0 Then
                    strForenames2 = strTemp.Substring(0, intCounter)
                Else
                    strForenames2 = strTemp
                End If
            Else
                strForenames1 = vobjEmployee.Forenames
                strForenames2 = ""
            End If
            ' Names are cut to 32 characters and address lines to 34 characters, keeping the
            ' export columns within those widths.
            If strForenames1.Trim.Length > 32 Then
                strForenames1 = strForenames1.Substring(0, 32)
            End If
            If strForenames2.Trim.Length > 32 Then
                strForenames2 = strForenames2.Substring(0, 32)
            End If
            strSurname = vobjEmployee.Surname
            If strSurname.Trim.Length > 32 Then
                strSurname = strSurname.Substring(0, 32)
            End If
            strNINo = vobjEmployee.NINumber
            ' Dates not later than the default column value are treated as unset and exported as
            ' blank. The same test is used for DOB and for the enrolment dates below.
            If vobjEmployee.JoinDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                strJoinDate = vobjEmployee.JoinDate.ToString("dd/MM/yyyy")
            Else
                strJoinDate = ""
            End If
            rstrEnrolReason = ""

            ' The lookup fills vcolLUTitles, and the first item's Title becomes the enrol-reason
            ' column. When the lookup fails, the column stays blank.
            If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjEmployee.FKLUTitle), vcolLUTitles) Then
                rstrEnrolReason = vcolLUTitles(1).Title
            End If

            If vobjEmployee.DOB > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                strBirthdate = vobjEmployee.DOB.ToString("dd/MM/yyyy")
            Else
                strBirthdate = ""
            End If

            ' Only Gender values 0 and 1 are mapped. Any other value leaves the gender column
            ' empty.
            If vobjEmployee.Gender = 0 Then
                strGender = "M"
            ElseIf vobjEmployee.Gender = 1 Then
                strGender = "F"
            End If
            ' The Use Staff No box chooses between StaffNo and IRPRNumber for the employee-number
            ' column.
            If chkUseStaffNo.Checked = True Then
                strEmployeeNumber = vobjEmployee.StaffNo
            Else
                strEmployeeNumber = vobjEmployee.IRPRNumber
            End If
            strPayStart = vstrPayStart
            strPayPeriod = vstrPayPeriod
            strPayFrequency = vstrPayFrequency
            ' The first date that is set, in this order, becomes the enrolment date: eligible
            ' date, then already-paying date. An opt-in date alone sets the flag but leaves the
            ' enrolment date blank.
            If vobjEmployee.AEEmployeeEligibleDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                strEnrolmentDate = vobjEmployee.AEEmployeeEligibleDate.ToString("dd/MM/yyyy")
                blnOptInPostponeDate = True
            ElseIf vobjEmployee.BFAlreadyPayingIntoAEScheme > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                strEnrolmentDate = vobjEmployee.BFAlreadyPayingIntoAEScheme.ToString("dd/MM/yyyy")
                blnOptInPostponeDate = True
            ElseIf vobjEmployee.OptInEnrolment > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                blnOptInPostponeDate = True
            Else
                strEnrolmentDate = ""
                If chkIncludeAllWorkers.Checked = True Then
                    blnOptInPostponeDate = True
                End If
            End If
            ' A postponement date is only worked out for employees with no enrolment date and no
            ' active auto-enrolment pension.
            If strEnrolmentDate <> "" Or vobjEmployee.ActiveAEPension = True Then
                strPostponementDate = ""
            Else
                objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(rintPRPDefinitionID, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                Dim intPayMethod As Integer

                ' A LastPayWM of 0 is passed to GetPayReferencePeriod as 1.
                If vobjEmployee.LastPayWM = 0 Then
                    intPayMethod = 1
                Else
                    intPayMethod = CInt(vobjEmployee.LastPayWM)
                End If
                ' This call is relied on to set dtmStartDate, the start of the pay reference
                ' period, which is used further down to discard stale postponement dates.
                objPensionFund.GetPayReferencePeriod(dtmEndDate, dtmStartDate, CInt(vobjEmployee.FKLUPayFrequency), intPayMethod, CInt(vobjEmployee.PKEmployee), rintPRPDefinitionID, CType(CInt(gobjGlobalData.CurrentCompany.enmPayPeriodPRPType), GalneRen.AutoEnrolment.Enums.PayPeriodPRPType), CInt(gobjGlobalData.CurrentCompany.PKCompany))
                ' The EJ postponement date wins when it is later than the worker postponement
                ' date. Otherwise the worker date is used if it is set. If neither applies, the
                ' field stays blank.
                If vobjEmployee.EJPostponementDate > vobjEmployee.WorkerPostponeDate Then
                    strPostponementDate = vobjEmployee.EJPostponementDate.ToString("dd/MM/yyyy")
                ElseIf vobjEmployee.WorkerPostponeDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    strPostponementDate = vobjEmployee.WorkerPostponeDate.ToString("dd/MM/yyyy")
                End If
                ' A postponement date equal to the company's DutyStart is not exported.
                If strPostponementDate <> "" Then
                    If gobjGlobalData.CurrentCompany.DutyStart = CType(strPostponementDate, Date) Then
                        strPostponementDate = ""
                    End If
                End If
                ' A date that formats the same as 01/01/1800 is treated as no date.
                If strPostponementDate = #1/1/1800#.ToString("dd/MM/yyyy") Then
                    strPostponementDate = ""
                End If
                ' A postponement date before the pay reference period start is dropped. For
                ' example, a date of 01/03 with a period starting 06/04 is blanked.
                If IsDate(strPostponementDate) Then
                    If CType(strPostponementDate, Date) < dtmStartDate Then
                        strPostponementDate = ""
                    End If
                End If
            End If

            ' The most recent auto-enrolment history row overrides AECategory. Types 0, 1 and 12
            ' map to eligible, 8 to non-eligible, 9 to entitled and 13 to worker. Any other type
            ' leaves the category unchanged.
            If robjAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(CInt(vobjEmployee.PKEmployee), rdstAutoEnrolHistory, rrowAutoEnrolHistory) Then
                If rrowAutoEnrolHistory.lngAutoEnrolType = 0 Or rrowAutoEnrolHistory.lngAutoEnrolType = 1 Or rrowAutoEnrolHistory.lngAutoEnrolType = 12 Then
                    vobjEmployee.AECategory = CInt(GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EligibleJobholder)
                ElseIf rrowAutoEnrolHistory.lngAutoEnrolType = 8 Then
                    vobjEmployee.AECategory = CInt(GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.NonEligibleJobholder)
                ElseIf rrowAutoEnrolHistory.lngAutoEnrolType = 9 Then
                    vobjEmployee.AECategory = CInt(GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EntitledWorker)
                ElseIf rrowAutoEnrolHistory.lngAutoEnrolType = 13 Then
                    vobjEmployee.AECategory = CInt(GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker)
                End If
            End If

            ' If the category is still 0, it is derived from gross pay, pay frequency and DOB. A
            ' gross pay that is not numeric counts as 0.
            If vobjEmployee.AECategory = 0 Then
                If clsMath.IsDouble(vstrGrossPay) Then
                    dblGrossPay = Convert.ToDouble(vstrGrossPay)
                Else
                    dblGrossPay = 0
                End If
                vobjEmployee.AECategory = CInt(BRASAVEL.clsEmployee.GetAECategoryFromEarningsAndDOB(dblGrossPay, vstrPayFrequency, vobjEmployee.DOB))
            End If
            ' Only the eligible-jobholder category qualifies the row by itself. Any unmatched
            ' category gives a blank category text.
            Select Case vobjEmployee.AECategory
                Case GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EntitledWorker
                    strWorkerCategory = "Entitled Worker"
                Case GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EligibleJobholder
                    strWorkerCategory = "Eligible Jobholder"
                    blnEligibleJobholder = True
                Case GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.NonEligibleJobholder
                    strWorkerCategory = "Non-Eligible Jobholder"
                Case GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker
                    strWorkerCategory = "Worker"
                Case Else
                    strWorkerCategory = ""
            End Select

            ' Include All Workers lets every category qualify.
            If chkIncludeAllWorkers.Checked Then
                blnEligibleJobholder = True
            End If
            ' With the contribution option selected, qualification depends only on
            ' blnOptInPostponeDate, and this overrides both the category and Include All Workers
            ' results above.
            If optContribution.Checked Then
                If blnOptInPostponeDate Then
                    blnEligibleJobholder = True
                Else
                    blnEligibleJobholder = False
                End If
            End If

            strAddress1 = vobjEmployee.Address1
            If strAddress1.Trim.Length > 34 Then
                strAddress1 = strAddress1.Substring(0, 34)
            End If
            strAddress2 = vobjEmployee.Address2
            If strAddress2.Trim.Length > 34 Then
                strAddress2 = strAddress2.Substring(0, 34)
            End If
            strAddress3 = vobjEmployee.Address3
            If strAddress3.Trim.Length > 34 Then
                strAddress3 = strAddress3.Substring(0, 34)
            End If
            strAddress4 = vobjEmployee.Address4
            If strAddress4.Trim.Length > 34 Then
                strAddress4 = strAddress4.Substring(0, 34)
            End If
            strAddress5 = ""
            strPostCode = vobjEmployee.Postcode
            strEmail = vobjEmployee.EmailAddress
            ' The email address is cut to 100 characters.
            If strEmail.Trim.Length > 100 Then
                strEmail = strEmail.Substring(0, 100)
            End If

            ' Salary exchange defaults to "N" and only becomes "Y" when a pension record is found
            ' with SalaryExchange set.
            strSalaryExchange = "N"

            ' objEmployeePensionFund is created before the lookup, so the opt-out test further
            ' down can read it even when ReturnEmployeeAEPension returns False.
            objEmployeePensionFund = New VELRERIX.clsEmployeePensionFund
            If ReturnEmployeeAEPension(CInt(vobjEmployee.PKEmployee), objEmployeePensionFund) Then
                colPensionFunds = New VELRERIX.clsPensionFunds
                ' Each lookup is nested in the one before it, and every collection is read at
                ' index 1. If any lookup fails, the NOW codes stay blank and blnWriteRow stays
                ' False.
                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objEmployeePensionFund.FKPensionFund), colPensionFunds) Then
                    Dim objPensionFund2 As VELRERIX.clsPensionFund
                    objPensionFund2 = colPensionFunds.Item(1)
                    colBeneficiary = New VELRERIX.clsBeneficiarys
                    If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", CInt(objPensionFund2.FKBeneficiary), colBeneficiary) Then
                        objBeneficiary = colBeneficiary.Item(1)
                        colBeneficiaryTypes = New VELRERIX.clsBeneficiaryTypes
                        If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", CInt(objBeneficiary.FKBeneficiaryType), colBeneficiaryTypes) Then
                            ' The case-insensitive "NOW" match is the only place that allows the
                            ' row to be written, and the scheme codes are only copied when it
                            ' matches.
                            If colBeneficiaryTypes.Item(1).BeneficiaryType.ToUpper.Contains("NOW") Then
                                strNOWPaycode = objPensionFund2.NOWPayCode
                                strNOWERcode = objPensionFund2.NOWERCode
                                strNOWSchemecode = objPensionFund2.NOWSchemeCode
                                blnWriteRow = True
                            End If
                        End If
                    End If
                End If
                If objEmployeePensionFund.SalaryExchange = True Then
                    strSalaryExchange = "Y"
                End If
            End If

            strEEConts = vstrEEConts
            strERConts = vstrERConts
            strAVCS = vstrAVCS
            ' An opt-in date that formats the same as 01/01/1800 is exported as blank.
            strOptInEnrolmentDate = vobjEmployee.OptInEnrolment.ToString("dd/MM/yyyy")
            If strOptInEnrolmentDate = #1/1/1800#.ToString("dd/MM/yyyy") Then
                strOptInEnrolmentDate = ""
            End If
            ' The jobholder opt-out date takes priority. The pension end date is used only when
            ' the opt-out date is not after 01/01/1901.
            If vobjEmployee.JobholderOptOut > #1/1/1901# Then
                strOptOutDate = vobjEmployee.JobholderOptOut.ToString("dd/MM/yyyy")
            ElseIf objEmployeePensionFund.PensionEndDate > #1/1/1901# Then
                strOptOutDate = objEmployeePensionFund.PensionEndDate.ToString("dd/MM/yyyy")
            Else
                strOptOutDate = ""
            End If
            ' The pensionable emoluments column repeats the gross-pay string passed in.
            strPensionableEmoluments = vstrGrossPay
            If vobjEmployee.LeaveDate > #1/1/1800# Then
                strLeaveDate = vobjEmployee.LeaveDate.ToString("dd/MM/yyyy")
            Else
                strLeaveDate = ""
            End If
            ' Membership files never carry a leave date, even when one is set.
            If vstrFileType = "MEMBERSHIP" Then
                strLeaveDate = "" 'Do not supply a leavedate if it is a membership file
            End If

            strEEContPercentage = vstrEEContPercentage
            strERContPercentage = vstrERContPercentage
            strPensionableEarnings = vstrPensionableEarnings
            Replace(rstrEnrolReason, ",", "")

            ' Every field has its commas stripped before it is joined, so each line always has 36
            ' columns separated by 35 commas. The column order here is the export layout.
            strOutputLine = ""   'clear from previous line 
            strOutputLine = strOutputLine & Replace(strForenames1, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strForenames2, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strSurname, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strNINo, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strJoinDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(rstrEnrolReason, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strBirthdate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strGender, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strEmployeeNumber, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPayStart, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPayPeriod, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPayFrequency, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strEnrolmentDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPostponementDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strWorkerCategory, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAddress1, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAddress2, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAddress3, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAddress4, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAddress5, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPostCode, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strEmail, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strSalaryExchange, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strEEConts, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strERConts, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strAVCS, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strOptInEnrolmentDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strOptOutDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strPensionableEmoluments, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strLeaveDate, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strEEContPercentage, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strERContPercentage, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strNOWPaycode, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strNOWERcode, ",", "") & ","
            strOutputLine = strOutputLine & Replace(strNOWSchemecode, ",", "") & ","
            ' The last field has no trailing comma.
            strOutputLine = strOutputLine & Replace(strPensionableEarnings, ",", "")

            ' Both conditions must hold: a NOW-type fund and a qualifying worker. Otherwise
            ' nothing is written, yet the function still reports success.
            If blnWriteRow And blnEligibleJobholder Then
                robjWriter.WriteLine(strOutputLine)
            End If

            ' This is reached only when no exception has been thrown, so a caught error leaves the
            ' return value False.
            WriteNOWRow = True

        Catch objException As Exception
            ' Errors raised with source NORSAVEL are relabelled with this form and method name
            ' before display.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSelectPensionExport." & Reflection.MethodBase.GetCurrentMethod.Name
            End If
            ' Execution continues after the message is shown, and the writer is left open for the
            ' caller.
            Call DisplayErrorMessage(Err)
        Finally

        End Try
    End Function


#End Region

End Class
