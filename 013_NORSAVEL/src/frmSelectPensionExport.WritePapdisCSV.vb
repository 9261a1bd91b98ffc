' Exports pension pay data as a comma-separated file for one beneficiary across an inclusive range
' of tax periods, one row per qualifying pay. Control runs from the current company's employees,
' filtered to the chosen pay frequency, to the first of each employee's pension funds whose
' beneficiary matches, then to that employee's pays within the range. Each pay's row is built from
' the employee record, lookup tables, the reference-period calculation and the pay's pension
' contributions, then joined with commas and written after a header line. The row variables live
' for the whole method and are not cleared between rows, so a field that a branch leaves
' unassigned repeats the previous row's value. After writing, the file is closed and then deleted
' if the scheme-reference flag or the missing-AE-group flag is set; otherwise a message says
' whether anything was exported.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.IO
Imports VELRERIX
Imports VELRERIX.clsEnumerators
Imports GalneRen.AutoEnrolment.Enums
Imports GalneRen.HR.Enums

Partial Public Class frmSelectPensionExport
    Inherits Form


#Region "Inserted Code"

    ''' <summary>
    ''' vstrFile is opened for writing from scratch, so an existing file at that path is replaced.
    ''' vstrPayFrequency is a description that is converted to a pay frequency key, and
    ''' vlngFKBeneficiary is matched against each fund's beneficiary primary key. Exceptions are
    ''' caught inside the method and shown to the user, not rethrown.
    ''' </summary>
    Private Function WritePapdisCSV(vstrFile As String, vintStartPeriod As Integer,
                                    vintEndPeriod As Integer, vstrPayFrequency As String,
                                    vlngFKBeneficiary As Integer) As Boolean

        Dim lobjPensionFunds As clsPensionFunds
        Dim lobjPensionFund As clsPensionFund
        Dim lobjPayPensionFunds As clsPayPensionFunds
        Dim lobjPayPensionFund As clsPayPensionFund
        Dim lobjLUPayrollStatuss As clsLUPayrollStatuss
        Dim lobjLUPayFrequencys As clsLUPayFrequencys
        ' Set once any detail row has been written, and used to choose between the "exported" and
        ' "no records" messages at the end.
        Dim lblnAddRecord As Boolean
        ' Starts True and is overwritten at every beneficiary match, so after the loops it
        ' reflects the scheme reference of the last fund that matched.
        Dim lblnSchemeRefExist As Boolean
        Dim lblnSkipImport As Boolean
        ' Not in the initialisation block below, so it keeps the Boolean default of False until a
        ' pay is met whose AE group is "(None)".
        Dim lblnAnyEmpsMissingAEGroup As Boolean

        Dim lstrHeaders As String
        Dim lstrDetails As String

        'Pay table fields
        Dim lstrBeneficiary As String
        Dim lstrSchemeRef As String
        Dim lstrAEGroup2 As String
        Dim lstrPayrollGroup As String
        Dim lstrProcess As String
        Dim lstrPayDate As String
        Dim lstrPayFrequency As String
        Dim lstrPeriod As String
        Dim lstrTitle As String
        Dim lstrFirstnames As String
        Dim lstrMiddlename As String
        Dim lstrSurname As String
        Dim lstrRefNo As String
        Dim lstrDOB As String
        Dim lstrGender As String
        Dim lstrNINo As String
        Dim lstrAddress1 As String
        Dim lstrAddress2 As String
        Dim lstrAddress3 As String
        Dim lstrAddress4 As String
        Dim lstrPostalCode As String
        Dim lstrDateLeft As String
        Dim lstrReasonLeft As String
        Dim lstrHomePhone As String
        Dim lstrMobilePhone As String
        Dim lstrEmailAddress As String
        Dim lstrJoinDate As String
        Dim lstrAutoEnrolMethod As String
        Dim lstrAENoticeRelease As String
        Dim lstrEligibleJobholder As String
        Dim lstrWorkerPostponeDate As String
        Dim lstrJobholderOptoutDate As String
        Dim lstrOptoutReason As String
        Dim lstrSchemeStartDate As String
        Dim lstrSchemeStopDate As String
        Dim lstrMPER As String
        Dim lstrMPEE As String
        Dim lstrEMPAVC As String
        Dim lstrEEAVC As String
        Dim lstrPensionableEarning As String
        Dim lstrERPercent As String
        Dim lstrEEPercent As String
        Dim lstrSalaryAcrifice As String

        Dim lstrPeriodStartDate As String
        Dim lstrPeriodEndDate As String

        Dim lobjEmployeePensionFunds As clsEmployeePensionFunds
        Dim lobjEmployeePensionFund As clsEmployeePensionFund
        Dim lobjLUTitles As clsLUTitles
        Dim lobjPays As clsPays
        Dim lobjPay As clsPay
        Dim lobjEmployees As clsEmployees
        Dim lobjEmployee As clsEmployee
        Dim lobjAEGroups As clsAEGroups
        Dim lobjBeneficiary As clsBeneficiary
        Dim lobjBeneficiarys As clsBeneficiarys
        Dim lobjBeneficiaryType As clsBeneficiaryType
        Dim lobjBeneficiaryTypes As clsBeneficiaryTypes
        Dim lblnAllErsAEGroupSet As Boolean
        Dim blnBeneficiaryExist As Boolean
        Dim lobjAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory

        Dim dteDateFrom As Date
        Dim dteDateTo As Date

        Dim dtePayDate As Date

        ' Created once and reused for every pay; only their period and reference-period helpers
        ' are called.
        Dim lobjPay2 As New BRASAVEL.clsPay
        Dim lobjPensionFund2 As New BRASAVEL.clsPensionFund
        Dim lobjClientCompany As New BRASAVEL.clsCompany

        Dim lintPayFrequencyFK As Integer
        Dim lstrPRPEndDate As String
        Dim lstrPRPStartDate As String
        Dim dteStartDate As Date

        ' Every exported field starts blank so that no column holds Nothing when the row is
        ' concatenated; later rows reuse these variables without clearing them again.
        lstrPeriodStartDate = ""
        lstrPeriodEndDate = ""
        lblnSchemeRefExist = True
        lstrDetails = ""
        lstrProcess = ""
        lstrBeneficiary = ""
        lstrSchemeRef = ""
        lstrAEGroup2 = ""
        lstrPayrollGroup = ""
        lstrPRPStartDate = ""
        lstrPRPEndDate = ""
        lstrPayDate = ""
        lstrPayFrequency = ""
        lstrPeriod = ""
        lstrTitle = ""
        lstrFirstnames = ""
        lstrMiddlename = ""
        lstrSurname = ""
        lstrRefNo = ""
        lstrDOB = ""
        lstrGender = ""
        lstrNINo = ""
        lstrAddress1 = ""
        lstrAddress2 = ""
        lstrAddress3 = ""
        lstrAddress4 = ""
        lstrPostalCode = ""
        lstrDateLeft = ""
        lstrReasonLeft = ""
        lstrHomePhone = ""
        lstrEmailAddress = ""
        lstrJoinDate = ""
        lstrAutoEnrolMethod = ""
        lstrEligibleJobholder = ""
        lstrAENoticeRelease = ""
        lstrWorkerPostponeDate = ""
        lstrJobholderOptoutDate = ""
        lstrOptoutReason = ""
        lstrSchemeStartDate = ""
        lstrMPER = ""
        lstrMPEE = ""
        lstrEMPAVC = ""
        lstrEEAVC = ""
        lstrPensionableEarning = ""
        lstrERPercent = ""
        lstrEEPercent = ""
        lstrSalaryAcrifice = ""

        lblnAddRecord = False

        ' Employees are compared by key rather than by description, so the text must convert to
        ' the same key that each employee stores in FKLUPayFrequency.
        lintPayFrequencyFK = ReturnPayFrequencyFKForDescription(vstrPayFrequency)

        ' Declared outside the Try so that the Finally block can still close the writer when an
        ' exception is thrown partway through.
        Dim fso As StreamWriter = Nothing

        ' Any failure from here on is caught below and shown to the user, including an unwritable
        ' path, a lookup that throws, or a file that cannot be deleted, and the writer is then
        ' closed in Finally.
        Try



            'Set the file based on the passed information.
            fso = New StreamWriter(vstrFile)

            'Add the column headers to the CSV file
            CreatePAPDISHeaders(lstrHeaders)

            'write the headers to the CSV files
            fso.WriteLine(lstrHeaders)

            lstrProcess = "PAP01"

            lobjEmployees = New clsEmployees
            ' Only employees of the company currently selected in the global data are considered.
            ' If this selection fails, only the header is written and the "no records" message
            ' follows.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany,
                                            lobjEmployees, "") Then

                For Each lobjEmployee In lobjEmployees.CollectionObj


                    ' Employees on any other pay frequency are skipped entirely, even if they
                    ' belong to the chosen beneficiary.
                    If lobjEmployee.FKLUPayFrequency = lintPayFrequencyFK Then


                        lobjEmployeePensionFunds = New clsEmployeePensionFunds
                        ' Reset for each employee, so a match found for an earlier employee cannot
                        ' carry over to this one.
                        blnBeneficiaryExist = False
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(lobjEmployee.PKEmployee,
                                                                 lobjEmployeePensionFunds) Then


                            ' Walks the employee's pension memberships until one belongs to the
                            ' requested beneficiary. Exit For then leaves lobjEmployeePensionFund,
                            ' lobjPensionFund and lstrAEGroup2 on that matching membership, and
                            ' the pay rows below read them.
                            For Each lobjEmployeePensionFund In lobjEmployeePensionFunds.CollectionObj

                                lobjAEGroups = New clsAEGroups
                                ' The group name is read before the beneficiary test, so after
                                ' Exit For it belongs to the matching fund. If this lookup fails,
                                ' lstrAEGroup2 keeps the value an earlier fund or employee gave
                                ' it.
                                If gobjVELRERIX.TorteTecSelectEntity("AEGroup", lobjEmployeePensionFund.FKAEGroup, lobjAEGroups) Then
                                    lstrAEGroup2 = lobjAEGroups(1).AEGroup
                                End If

                                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lobjEmployeePensionFund.FKPensionFund, lobjPensionFunds) Then

                                    lobjPensionFund = lobjPensionFunds(1)

                                    lobjBeneficiarys = New clsBeneficiarys
                                    If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", lobjPensionFund.FKBeneficiary, lobjBeneficiarys) Then
                                        lobjBeneficiary = lobjBeneficiarys(1)

                                        ' A membership with a different beneficiary clears the
                                        ' flag and the loop moves on. For example, fund A (another
                                        ' beneficiary) followed by fund B (the requested one)
                                        ' leaves the flag True with B selected.
                                        If lobjBeneficiary.PKBeneficiary = vlngFKBeneficiary Then
                                            blnBeneficiaryExist = True

                                            ' An empty scheme reference does not stop the export
                                            ' here; the file is still written and is removed after
                                            ' the loops.
                                            If lobjPensionFund.SchemeRef = "" Then

                                                lblnSchemeRefExist = False

                                            Else

                                                lblnSchemeRefExist = True

                                            End If


                                            Exit For
                                        Else
                                            blnBeneficiaryExist = False
                                        End If


                                    End If

                                End If
                            Next lobjEmployeePensionFund
                        Else
                            blnBeneficiaryExist = False
                        End If

                        If blnBeneficiaryExist = True Then


                            'Retrieve the individual pension pay information that match the
                            'employee and selected tax period range.
                            lobjPays = New clsPays

                            ' The fetch returns pays from the start period onwards, so the loop
                            ' below must apply the end bound itself.
                            If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(lobjEmployee.PKEmployee,
                                                                             vintStartPeriod,
                                                                             lobjPays) Then


                                For Each lobjPay In lobjPays.CollectionObj

                                    ' Inclusive range test: with a start of 3 and an end of 5,
                                    ' pays for periods 3, 4 and 5 are exported and period 6 is
                                    ' skipped.
                                    If lobjPay.TaxWM >= vintStartPeriod And
                                        lobjPay.TaxWM <= vintEndPeriod Then

                                        lstrBeneficiary = lobjPensionFund.PensionFundName
                                        lstrSchemeRef = lobjPensionFund.SchemeRef
                                        ' Exit For leaves only this employee's pay loop. Other
                                        ' employees are still written, but the flag causes the
                                        ' whole file to be deleted afterwards.
                                        If lstrAEGroup2 = "(None)" Then
                                            'cannot have no group set - cancel import
                                            lblnAnyEmpsMissingAEGroup = True
                                            Exit For
                                        End If

                                        lstrPayrollGroup = ""

                                        ' Writes to shared global state before the pay-date and
                                        ' reference-period calls, and the change stays in place
                                        ' after this method returns.
                                        gobjGlobalData.PayFrequency = lintPayFrequencyFK

                                        ' Derived from the start period rather than from this pay,
                                        ' so every pay in the range passes the same date into the
                                        ' reference-period calculation.
                                        dtePayDate = GetPayDate(vintStartPeriod)

                                        Dim intPRPSelected As Integer

                                        ' intPRPSelected starts at zero and is passed, together
                                        ' with the company's PRP-aligned setting, to this call and
                                        ' then on to GetPayReferencePeriod.
                                        lobjClientCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPSelected,
                                                                                                       gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                                        ' dteDateFrom and dteDateTo are read straight after this
                                        ' call to fill the two reference-period columns;
                                        ' lobjPay.TaxWM ties the period to this pay rather than to
                                        ' the whole range.
                                        lobjPensionFund2.GetPayReferencePeriod(dtePayDate, dteDateFrom, dteDateTo,
                                                                               lintPayFrequencyFK, lobjPay.TaxWM,
                                                                               gobjGlobalData.CurrentEmployee.PKEmployee, intPRPSelected,
                                                                               gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany)

                                        lstrPeriodStartDate = dteDateFrom.ToString("yyyy-MM-dd")
                                        lstrPeriodEndDate = dteDateTo.ToString("yyyy-MM-dd")

                                        ' With Option Strict Off, the string literal is converted
                                        ' to a Date for this comparison. A date at or before it,
                                        ' including Date's default value, leaves the column blank
                                        ' instead of writing a placeholder year.
                                        If dteDateFrom > "1900-01-01" Then
                                            lstrPRPStartDate = lstrPeriodStartDate
                                        Else
                                            lstrPRPStartDate = ""
                                        End If

                                        If dteDateTo > "1900-01-01" Then
                                            lstrPRPEndDate = lstrPeriodEndDate
                                        Else
                                            lstrPRPEndDate = ""
                                        End If

                                        ' Uses the pay's own date, unlike dtePayDate above, so
                                        ' each row carries its actual payment date.
                                        lstrPayDate = lobjPay.PayDate.ToString("yyyy-MM-dd")

                                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lobjPay.FKLUPayFrequency,
                                                                    lobjLUPayFrequencys) Then

                                            ' Converts the lookup description into the file's
                                            ' frequency code; for example, "4-weekly" becomes
                                            ' "W4". A description not listed here, or a failed
                                            ' lookup, leaves the code from the previous row.
                                            Select Case lobjLUPayFrequencys(1).PayFrequency
                                                Case "Monthly" : lstrPayFrequency = "M1"
                                                Case "Weekly" : lstrPayFrequency = "W1"
                                                Case "2-weekly" : lstrPayFrequency = "W2"
                                                Case "4-weekly" : lstrPayFrequency = "W4"
                                                Case "Quarterly" : lstrPayFrequency = "M3"
                                                Case "Half-Yearly" : lstrPayFrequency = "M6"
                                                Case "Annual" : lstrPayFrequency = "MA"
                                            End Select
                                        End If


                                        ' The numeric tax period is converted to text implicitly,
                                        ' so period 7 is written as "7".
                                        lstrPeriod = lobjPay.TaxWM


                                        lobjLUTitles = New clsLUTitles
                                        If gobjVELRERIX.TorteTecSelectEntity("LUTitle", lobjEmployee.FKLUTitle,
                                                        lobjLUTitles) Then

                                            lstrTitle = lobjLUTitles(1).Title

                                            ' Any title outside the six accepted ones is replaced
                                            ' based on gender: Mr for male, Ms for female. For any
                                            ' other gender value, the looked-up title is kept as
                                            ' it is.
                                            If lstrTitle <> "Mr" And
                                               lstrTitle <> "Mrs" And
                                               lstrTitle <> "Miss" And
                                               lstrTitle <> "Ms" And
                                               lstrTitle <> "Dr" And
                                               lstrTitle <> "Sir" Then

                                                If lobjEmployee.Gender = qgGenderEnum.qgGenderMale Then

                                                    lstrTitle = "Mr"
                                                ElseIf lobjEmployee.Gender = qgGenderEnum.qgGenderFemale Then

                                                    lstrTitle = "Ms"
                                                End If

                                            End If
                                        End If

                                        Dim lintOffset As Integer

                                        ' Splits forenames on spaces. "Anna Marie Louise" gives
                                        ' first name "Anna" and middle name "Marie", and "Louise"
                                        ' is dropped. A single name leaves the middle name blank.
                                        lintOffset = lobjEmployee.Forenames.IndexOf(" ")

                                        ' Tests for greater than zero rather than for not -1, so a
                                        ' value that starts with a space is taken whole as the
                                        ' first name.
                                        If lintOffset > 0 Then


                                            lstrFirstnames = lobjEmployee.Forenames.Substring(0, lintOffset)

                                            Dim lstrFirstNames2 As String

                                            lstrFirstNames2 = lobjEmployee.Forenames.Substring(lintOffset + 1)

                                            lintOffset = lstrFirstNames2.IndexOf(" ")

                                            If lintOffset > 0 Then

                                                lstrMiddlename = lstrFirstNames2.Substring(0, lintOffset)

                                            Else

                                                lstrMiddlename = lstrFirstNames2

                                            End If

                                        Else

                                            lstrFirstnames = lobjEmployee.Forenames

                                            lstrMiddlename = ""

                                        End If

                                        ' The length test uses the trimmed value but the cut does
                                        ' not, so a 35-character name is cut to its first 30
                                        ' characters, including any leading spaces.
                                        If lstrFirstnames.Trim.Length > 30 Then
                                            lstrFirstnames = lstrFirstnames.Substring(0, 30)
                                        End If

                                        If lstrMiddlename.Trim.Length > 30 Then
                                            lstrMiddlename = lstrMiddlename.Substring(0, 30)
                                        End If

                                        lstrSurname = lobjEmployee.Surname

                                        ' The reference column comes from either the staff number
                                        ' or the IRPR number, depending on the form's checkbox at
                                        ' the moment of export.
                                        If chkUseStaffNo.Checked Then

                                            lstrRefNo = lobjEmployee.StaffNo

                                        Else
                                            lstrRefNo = lobjEmployee.IRPRNumber

                                        End If

                                        lstrDOB = lobjEmployee.DOB.ToString("yyyy-MM-dd")

                                        ' Only the male value gives "M"; every other gender value,
                                        ' including an unset one, is written as "F".
                                        If lobjEmployee.Gender = qgGenderEnum.qgGenderMale Then
                                            lstrGender = "M"
                                        Else
                                            lstrGender = "F"
                                        End If

                                        lstrNINo = lobjEmployee.NINumber


                                        ' Fields are joined with bare commas and no quoting, so
                                        ' commas are stripped from address lines to keep the
                                        ' column count fixed.
                                        lstrAddress1 = lobjEmployee.Address1.Replace(",", "")

                                        ' An empty second address line is written as "." rather
                                        ' than left blank.
                                        If lobjEmployee.Address2 = "" Then
                                            lstrAddress2 = "."
                                        Else
                                            lstrAddress2 = lobjEmployee.Address2.Replace(",", "")
                                        End If

                                        If lobjEmployee.Address3 <> "" Then
                                            lstrAddress3 = lobjEmployee.Address3.Replace(",", "")
                                        Else
                                            lstrAddress3 = ""
                                        End If

                                        If lobjEmployee.Address4 <> "" Then
                                            lstrAddress4 = lobjEmployee.Address4.Replace(",", "")
                                        Else
                                            lstrAddress4 = ""
                                        End If


                                        If lobjEmployee.Postcode <> "" Then
                                            lstrPostalCode = lobjEmployee.Postcode
                                        Else
                                            lstrPostalCode = ""
                                        End If

                                        ' yyyy-MM-dd strings sort in the same order as the dates
                                        ' they represent, so this text comparison works as a date
                                        ' test. Date's default value formats below the threshold
                                        ' and so counts as having no end date.
                                        If lobjEmployeePensionFund.PensionEndDate.ToString("yyyy-MM-dd") > "1900-01-01" Then

                                            lstrDateLeft = lobjEmployeePensionFund.PensionEndDate.ToString("yyyy-MM-dd")
                                            ' An ended pension membership takes priority over
                                            ' payroll status and is reported with reason "2".
                                            lstrReasonLeft = "2"

                                        Else
                                            If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", lobjEmployee.FKLUPayrollStatus,
                                                                   lobjLUPayrollStatuss) Then

                                                ' Left gives reason "1" and Deceased gives "3", both
                                                ' dated from the employee's leave date. Any other
                                                ' status, or a failed lookup, leaves both columns
                                                ' blank.
                                                Select Case lobjLUPayrollStatuss(1).PayrollStatus
                                                    Case "Left"
                                                        lstrDateLeft = lobjEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                        lstrReasonLeft = "1"
                                                    Case "Deceased"
                                                        lstrDateLeft = lobjEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                        lstrReasonLeft = "3"
                                                    Case Else
                                                        lstrDateLeft = ""
                                                        lstrReasonLeft = ""
                                                End Select

                                            Else
                                                lstrDateLeft = ""
                                                lstrReasonLeft = ""
                                            End If
                                        End If

                                        lstrHomePhone = ""
                                        If lobjEmployee.EmailAddress <> "" Then
                                            lstrEmailAddress = lobjEmployee.EmailAddress
                                        Else
                                            lstrEmailAddress = ""
                                        End If

                                        If lobjEmployee.JoinDate.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                            lstrJoinDate = lobjEmployee.JoinDate.ToString("yyyy-MM-dd")


                                        Else
                                            lstrJoinDate = ""
                                        End If

                                        ' Excluded employees get method "0" and status "0".
                                        ' Otherwise the AE category picks the method ("1"
                                        ' eligible, "2" non-eligible, "3" entitled, blank when not
                                        ' set or DOB missing), and the opt-in, contractual and
                                        ' opt-out dates pick the status.
                                        If lobjEmployee.ExludedFromAE = True Then
                                            lstrAutoEnrolMethod = "0"
                                            lstrEligibleJobholder = "0"

                                        Else
                                            If lobjEmployee.AECategory = qgAECategory.qgEligibleJobholder Then

                                                lstrAutoEnrolMethod = "1"
                                                ' Checks run in a fixed order: an opt-in date wins
                                                ' over a contractual date, and only when neither is
                                                ' set do the opt-out and pension end dates decide
                                                ' between "0" and "1". For example, an eligible
                                                ' jobholder with no opt-in or contractual date but
                                                ' with an opt-out date gets method "1" and status
                                                ' "0".
                                                If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "2"
                                                ElseIf lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "4"
                                                Else
                                                    If lobjEmployee.JobholderOptOut.ToString("yyyy-MM-dd") > "1900-01-01" Or
                                                        lobjEmployeePensionFund.PensionEndDate.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                        lstrEligibleJobholder = "0"
                                                    Else
                                                        lstrEligibleJobholder = "1"
                                                    End If
                                                End If


                                            ElseIf lobjEmployee.AECategory = qgAECategory.qgNonEligibleJobholder Then

                                                lstrAutoEnrolMethod = "2"
                                                If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "2"
                                                ElseIf lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "4"
                                                Else
                                                    lstrEligibleJobholder = "0"
                                                End If

                                            ElseIf lobjEmployee.AECategory = qgAECategory.qgEntitledWorker Then


                                                lstrAutoEnrolMethod = "3"
                                                ' For an entitled worker, an opt-in is written as
                                                ' "3" rather than the "2" used by the other two
                                                ' categories.
                                                If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "3"
                                                ElseIf lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    lstrEligibleJobholder = "4"
                                                Else
                                                    lstrEligibleJobholder = "0"
                                                End If

                                            ElseIf lobjEmployee.AECategory = qgAECategory.qgNotSet Or lobjEmployee.AECategory = qgAECategory.qgDOBMissing Then

                                                lstrAutoEnrolMethod = ""
                                                lstrEligibleJobholder = "0"

                                            End If

                                        End If


                                        ' The notice release column gets this pay's date unless
                                        ' the employee is excluded; a blank method from an unset
                                        ' category still gets a date.
                                        If lstrAutoEnrolMethod = "0" Then
                                            lstrAENoticeRelease = ""
                                        Else
                                            lstrAENoticeRelease = lobjPay.PayDate.ToString("yyyy-MM-dd")
                                        End If


                                        ' Both sides are text, so the postponement date must sort
                                        ' strictly between the two PRP strings. A blank start lets
                                        ' any date pass the first test, while a blank end makes
                                        ' the second test fail and leaves the column blank. When
                                        ' the date falls inside the period, the day after
                                        ' postponement is written.
                                        If lobjEmployee.WorkerPostponeDate.ToString("yyyy-MM-dd") > lstrPRPStartDate.ToString() _
                                           And lobjEmployee.WorkerPostponeDate.ToString("yyyy-MM-dd") < lstrPRPEndDate.ToString() Then

                                            lstrWorkerPostponeDate = lobjEmployee.WorkerPostponeDate.AddDays(1).ToString("yyyy-MM-dd")

                                        Else
                                            lstrWorkerPostponeDate = ""
                                        End If


                                        'Don't export opt out date unless it is found
                                        If lobjEmployee.JobholderOptOut.ToString("yyyy-MM-dd") > "1900-01-01" Then

                                            ' The opt-out date is written only when set. The
                                            ' reason is cut to its first 35 characters, and it
                                            ' stays blank without an opt-out date even if a
                                            ' reference is stored.
                                            lstrJobholderOptoutDate = lobjEmployee.JobholderOptOut.ToString("yyyy-MM-dd")

                                            If lobjEmployee.OptoutRef <> "" Then
                                                If lobjEmployee.OptoutRef.Length > 35 Then
                                                    lstrOptoutReason = lobjEmployee.OptoutRef.Substring(0, 35)
                                                Else
                                                    lstrOptoutReason = lobjEmployee.OptoutRef
                                                End If
                                            Else
                                                lstrOptoutReason = ""
                                            End If

                                        Else
                                            lstrOptoutReason = ""
                                            lstrJobholderOptoutDate = ""

                                        End If


                                        ' The scheme start date column is always exported empty.
                                        lstrSchemeStartDate = ""

                                        ' Contribution figures come only from pension rows flagged
                                        ' AEPension. If several rows are flagged, the last one
                                        ' processed wins; if none is flagged, the figures from the
                                        ' previous exported row remain.
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay",
                                                                                lobjPay.PKPay, lobjPayPensionFunds, "") Then

                                            For Each lobjPayPensionFund In lobjPayPensionFunds.CollectionObj

                                                If lobjPayPensionFund.AEPension = True Then

                                                    ' Values at or below zero are written as "0.00". The
                                                    ' format keeps at least one integer digit and
                                                    ' exactly two decimals, so 1234.5 becomes "1234.50"
                                                    ' and 0.5 becomes "0.50".
                                                    If lobjPayPensionFund.MPER > 0 Then
                                                        lstrMPER = lobjPayPensionFund.MPER.ToString("################0.00")
                                                    Else
                                                        lstrMPER = "0.00"
                                                    End If


                                                    If lobjPayPensionFund.MPEE > 0 Then
                                                        lstrMPEE = lobjPayPensionFund.MPEE.ToString("################0.00")
                                                    Else
                                                        lstrMPEE = "0.00"
                                                    End If

                                                    ' Unlike the other amounts, a zero employer AVC is
                                                    ' left blank rather than written as "0.00".
                                                    If lobjPayPensionFund.EmpAVCValue > 0 Then
                                                        lstrEMPAVC = lobjPayPensionFund.EmpAVCValue.ToString("################0.00")
                                                    Else
                                                        lstrEMPAVC = ""
                                                    End If

                                                    ' The employee AVC column depends on the percentage
                                                    ' flag, not on the amount, so when the flag is set
                                                    ' the value is written even if it is zero.
                                                    If lobjPayPensionFund.EeAVCPercentage = True Then
                                                        lstrEEAVC = lobjPayPensionFund.EEPerAVCValue.ToString("################0.00")
                                                    Else
                                                        lstrEEAVC = ""
                                                    End If


                                                    If lobjPayPensionFund.EePensionablePay > 0 Then
                                                        lstrPensionableEarning = lobjPayPensionFund.EePensionablePay.ToString("################0.00")
                                                    Else
                                                        lstrPensionableEarning = "0.00"
                                                    End If

                                                    If lobjPayPensionFund.ErPercent > 0 Then
                                                        lstrERPercent = lobjPayPensionFund.ErPercent.ToString("################0.00")
                                                    Else
                                                        lstrERPercent = "0.00"
                                                    End If

                                                    If lobjPayPensionFund.EePercent > 0 Then
                                                        lstrEEPercent = lobjPayPensionFund.EePercent.ToString("################0.00")
                                                    Else
                                                        lstrEEPercent = "0.00"
                                                    End If

                                                End If

                                            Next lobjPayPensionFund
                                        Else
                                            ' When the pay has no pension rows, the amount columns
                                            ' fall back to "0.00" and the AVC columns to blank.
                                            lstrMPER = "0.00"
                                            lstrMPEE = "0.00"
                                            lstrEMPAVC = ""
                                            lstrEEAVC = ""
                                            lstrPensionableEarning = "0.00"
                                            lstrERPercent = "0.00"
                                            lstrEEPercent = "0.00"
                                        End If

                                        ' Reuses lobjEmployeePensionFunds and takes the first
                                        ' membership returned for the employee. It also reassigns
                                        ' lobjEmployeePensionFund, so later pays of this employee
                                        ' read PensionEndDate from that first membership.
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee",
                                                    lobjEmployee.PKEmployee, lobjEmployeePensionFunds, "") Then
                                            lobjEmployeePensionFund = lobjEmployeePensionFunds(1)

                                            ' Salary exchange gives "Y", otherwise "N"; the column
                                            ' is blank only when the lookup fails.
                                            If lobjEmployeePensionFund.SalaryExchange Then

                                                lstrSalaryAcrifice = "Y"

                                            Else

                                                lstrSalaryAcrifice = "N"

                                            End If
                                        Else
                                            lstrSalaryAcrifice = ""
                                        End If



                                        ' Values alternate with literal commas. This column order
                                        ' must line up with the header text written at the start;
                                        ' a column added on one side and not the other shifts
                                        ' every later value.
                                        Dim strArray() As String =
                                            {lstrProcess, ",", lstrBeneficiary, ",", lstrSchemeRef, ",",
             lstrAEGroup2, ",", lstrPayrollGroup, ",", lstrPRPStartDate, ",",
             lstrPRPEndDate, ",", lstrPayDate, ",", lstrPayFrequency, ",", lstrPeriod, ",", lstrTitle, ",", lstrFirstnames, ",", lstrMiddlename, ",",
             lstrSurname, ",", lstrRefNo, ",", lstrDOB, ",", lstrGender, ",", lstrNINo, ",",
             lstrAddress1, ",", lstrAddress2, ",", lstrAddress3, ",", lstrAddress4, ",", lstrPostalCode, ",",
             lstrHomePhone, ",", lstrEmailAddress, ",", lstrJoinDate, ",",
             lstrDateLeft, ",", lstrReasonLeft, ",", lstrAutoEnrolMethod, ",", lstrEligibleJobholder, ",",
             lstrAENoticeRelease, ",", lstrWorkerPostponeDate, ",", lstrJobholderOptoutDate, ",", lstrOptoutReason, ",", lstrSchemeStartDate, ",",
             lstrMPER, ",", lstrMPEE, ",", lstrEMPAVC, ",",
             lstrEEAVC, ",", lstrPensionableEarning, ",", lstrERPercent, ",", lstrEEPercent, ",", lstrSalaryAcrifice}

                                        lstrDetails = String.Concat(strArray)

                                        If blnBeneficiaryExist Then

                                            'write the details to the CSV files
                                            fso.WriteLine(lstrDetails)
                                            ' Records that at least one row reached the file,
                                            ' which selects the success message below.
                                            lblnAddRecord = True

                                        End If

                                    End If
                                Next lobjPay
                            End If
                        End If
                    End If
                Next lobjEmployee

            End If

            ' Closed before the checks so the file handle is released; File.Delete below would
            ' otherwise find the file still open.
            fso.Close()


            ' The checks run in order: a missing scheme reference outranks a missing AE group,
            ' which outranks the record count, so only one message is shown.
            If Not lblnSchemeRefExist Then

                DisplayInformationMessage("One or more pensions associated with this beneficiary are missing a scheme reference number.")

                ' The partly written file is removed so that an incomplete export is not left on
                ' disk.
                File.Delete(vstrFile)

            ElseIf lblnAnyEmpsMissingAEGroup Then

                DisplayWarningMessage("This pension fund contains employes who do not have an AE Group set, this field is mandatory." & Environment.NewLine & Environment.NewLine &
                                  "Set your employee AE groups with Employee Maintenance and re-export.")

                File.Delete(vstrFile)

            ElseIf lblnAddRecord Then
                DisplayInformationMessage("File has been exported.")
            Else
                DisplayInformationMessage("There are no records to export.")
            End If

            Return lblnSkipImport

        Catch ex As Exception

            ' VB's Err object mirrors the caught exception. When its source is NORSAVEL, the
            ' source is replaced with the form and method name so the error display points to this
            ' routine.
            If UCase(Err.Source) = "NORSAVEL" Then

                Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            DisplayErrorMessage(Err)
        Finally
            ' After a normal exit, Close runs a second time here, and closing an already closed
            ' StreamWriter has no further effect. On the exception path, this is the only close.
            If fso IsNot Nothing Then fso.Close()

            ' Assigning to the function name sets the value returned on the exception path, where
            ' no Return statement runs.
            WritePapdisCSV = lblnSkipImport

        End Try

    End Function


#End Region
End Class
