' Writes a comma-separated People's Pension export for employees of the current company who are on
' the chosen pay frequency. A first pass over the employees looks for an auto-enrolment fund whose
' beneficiary type is "People's Pension" and takes its scheme reference for the header. The pay
' reference periods of the start and end periods then give the date window used in the header and
' in later date checks. A second pass builds one detail line per employee from personal, address,
' auto-enrolment and pay data, but writes it only when the employee has pay in the period range
' and a relevant date falls in the window. A trailer with the written-record count closes the
' file, which is deleted again with a warning when an AE group of "(None)" is met or no scheme
' reference was found.
Imports System.IO

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region "Export"
    ''' <summary>
    ''' Returns True only when the file was written and neither warning case applied; a caught
    ''' exception is shown to the user and leaves the result False. The two periods are matched
    ''' against each pay's TaxWM, and vstrPayFrequency is a description that is turned into a pay
    ''' frequency key below.
    ''' </summary>
    Private Function WritePeoplesMaintenance(ByVal vstrFile As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer, ByVal vstrPayFrequency As String) As Boolean

        'Purpose : Export employee details for Peoples
        'Pre     : None

        Dim fblnReturn As Boolean
        Dim blnNoAEGroup As Boolean
        Dim dtmCheckDate As Date
        Dim dtmToPayRefPeriod As Date
        Dim dtmFromPayRefPeriod As Date
        Dim intRecordCount As Integer
        Dim lenmPRPDefinition As Integer
        Dim objEmpPenFund As VELRERIX.clsEmployeePensionFund
        Dim dtmPayDateByPeriod As Date
        Dim dtmPayReferenceDate As Date
        Dim intSpacer As Integer
        Dim objAEGroups As VELRERIX.clsAEGroups
        Dim objAEHistorys As VELRERIX.clsAutoEnrolHistorys
        Dim objBens As VELRERIX.clsBeneficiarys
        Dim objBenTypes As VELRERIX.clsBeneficiaryTypes
        Dim objEmpPenFunds As VELRERIX.clsEmployeePensionFunds
        Dim objEmps As VELRERIX.clsEmployees
        Dim objLUTitles As VELRERIX.clsLUTitles
        Dim objPays As VELRERIX.clsPays
        Dim objPenFunds As VELRERIX.clsPensionFunds
        Dim objAEHistory As VELRERIX.clsAutoEnrolHistory
        Dim objBen As VELRERIX.clsBeneficiary
        Dim objBenType As VELRERIX.clsBeneficiaryType
        Dim objEmp As VELRERIX.clsEmployee
        Dim objPay As VELRERIX.clsPay
        Dim objPenFund As VELRERIX.clsPensionFund
        Dim strDateOfBirthCheck As String
        Dim strJoinDate As String
        Dim strDateOptedIn As String
        Dim strDateOptOutFrom As String
        Dim strDateOptInTo As String
        Dim dtmTemp1 As Date
        Dim dtmTemp2 As Date

        Dim strHeaders As String = ""
        Dim strRecType As String = ""
        Dim strPensionCode As String = ""
        Dim strPayReference As String = ""
        Dim strNIWM As String = ""
        Dim strMarriedAllow As String = ""
        Dim strFileDesc As String = ""
        Dim strDetails As String = ""
        Dim strDetailRecType As String = ""
        Dim strTitle As String = ""
        Dim strGender As String = ""
        Dim strForename1 As String = ""
        Dim strForename2 As String = ""
        Dim strSurname As String = ""
        Dim strDateOfBirth As String = ""
        Dim strNINumber As String = ""
        Dim strUniqueIdentifier As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strAddress3 As String = ""
        Dim strAddress4 As String = ""
        Dim strAddress5 As String = ""
        Dim strHomePhoneNumber As String = ""
        Dim strMobileNumber As String = ""
        Dim strEmail As String = ""
        Dim strDateEmpStarted As String = ""
        Dim strStarterLeaverFlag As String = ""
        Dim strEmpEnded As String = ""
        Dim strAEWorkerGroup As String = ""
        Dim strAEStatus As String = ""
        Dim strAEDate As String = ""
        Dim strSchemeJoinDate As String = ""
        Dim strOptOutDate As String = ""
        Dim strOptInDate As String = ""
        Dim strTotalEarningsPerPRP As String = ""
        Dim strPensionableEarningsPerPRP As String = ""
        Dim strPayDate As String = ""
        Dim strDateAEInfoReceived As String = ""
        Dim strTrailer As String = ""
        Dim strReserved As String = ""
        Dim strContributionType As String = ""
        Dim strCountOfRecords As String = ""
        Dim strChecksum As String = ""
        Dim intCounter As Integer = 0
        Dim fblnWife As Boolean = False
        Dim blnHasSchemeRef As Boolean = False
        Dim strKiwiSaver As String = ""
        Dim strAddr3 As String = ""
        ' These two objects are used only to work out the pay reference period dates for the start
        ' and end periods.
        Dim clsHistoryPay As BRASAVEL.clsPay = New BRASAVEL.clsPay
        Dim lclsCompany As BRASAVEL.clsCompany = New BRASAVEL.clsCompany
        Dim blnHasOpenPay As Boolean = False
        ' This key filters employees, pays and the reference period lookups, so an employee on
        ' another frequency never gets a detail line.
        Dim intPayfrequency_int As Integer = ReturnPayFrequencyFKForDescription(vstrPayFrequency)
        ' Declared outside the Try so the Finally block can dispose the writer even when an
        ' exception is thrown part way through.
        Dim objStreamWriter As StreamWriter = Nothing

        Try
            ' The StreamWriter constructor creates the file or overwrites an existing one at this
            ' path.
            objStreamWriter = New StreamWriter(vstrFile)
            strRecType = "H"

            objEmps = New VELRERIX.clsEmployees
            ' This first pass only looks for the scheme reference for the header; the detail lines
            ' are built in the second pass further down.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmps, "") Then
                For Each objEmp In objEmps.CollectionObj

                    blnHasOpenPay = False

                    If objEmp.FKLUPayFrequency = intPayfrequency_int Then
                        objEmpPenFunds = New VELRERIX.clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmp.PKEmployee, objEmpPenFunds) Then
                            For Each objEmpPenFund In objEmpPenFunds.CollectionObj
                                ' Only auto-enrolment funds are followed through pension fund,
                                ' beneficiary and beneficiary type to find the People's Pension
                                ' scheme.
                                If objEmpPenFund.AEPension Then
                                    objAEGroups = New VELRERIX.clsAEGroups
                                    strAEWorkerGroup = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("AEGroup", objEmpPenFund.FKAEGroup, objAEGroups) Then
                                        strAEWorkerGroup = objAEGroups(1).AEGroup
                                    End If
                                    objPenFunds = New VELRERIX.clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmpPenFund.FKPensionFund, objPenFunds) Then
                                        objPenFund = objPenFunds(1)
                                        objBens = New VELRERIX.clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPenFund.FKBeneficiary, objBens) Then
                                            objBen = objBens(1)
                                            objBenTypes = New VELRERIX.clsBeneficiaryTypes
                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBen.FKBeneficiaryType, objBenTypes) Then
                                                objBenType = objBenTypes(1)
                                                ' On a People's Pension match the fund loop ends
                                                ' even when the scheme reference is empty, so this
                                                ' employee's later funds are not checked and the
                                                ' scan moves on to the next employee.
                                                If objBenType.BeneficiaryType = "People's Pension" Then
                                                    If Not objPenFund.SchemeRef = "" Then
                                                        strPensionCode = objPenFund.SchemeRef
                                                        blnHasSchemeRef = True
                                                    End If
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The scan stops at the first employee holding a People's Pension fund with a
                    ' non-empty scheme reference, so the header's pension code comes from that
                    ' fund.
                    If blnHasSchemeRef = True Then
                        Exit For
                    End If
                Next
            End If

            gobjGlobalData.PayFrequency = intPayfrequency_int

            'People's pension returns data monthly - needs payday - start and end selected pay period
            dtmPayDateByPeriod = GetPayDate(vintStartPeriod)
            lclsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lenmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

            ' Finds the reference period that holds the start period's pay date; only its From
            ' date is kept, as the window start.
            clsHistoryPay.GetPayReferencePeriod(dtmPayDateByPeriod, dtmFromPayRefPeriod, dtmToPayRefPeriod, intPayfrequency_int, _
          vintStartPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, lenmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
            strPayReference = dtmFromPayRefPeriod.ToString("dd/MM/yyyy")
            ' Saved because the second lookup overwrites dtmFromPayRefPeriod; it is restored
            ' afterwards, so the window runs from the start period's reference start to the end
            ' period's reference end.
            dtmPayReferenceDate = dtmFromPayRefPeriod
            ' A date of 1 January 1800 is treated as no period found and leaves the header field
            ' blank.
            If dtmPayReferenceDate.Date = #1/1/1800# Then
                strPayReference = ""
            End If
            dtmPayDateByPeriod = GetPayDate(vintEndPeriod)
            lclsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lenmPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

            ' Same lookup for the end period; only its To date is kept, as the window end. For
            ' example, windows of 01/04-30/04 and 01/06-30/06 combine into 01/04-30/06.
            clsHistoryPay.GetPayReferencePeriod(dtmPayDateByPeriod, dtmFromPayRefPeriod, dtmToPayRefPeriod, intPayfrequency_int, _
          vintEndPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, lenmPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
            strNIWM = dtmToPayRefPeriod.ToString("dd/MM/yyyy")
            ' Restores the start of the window, so every later check runs against the combined
            ' start-to-end window.
            dtmFromPayRefPeriod = dtmPayReferenceDate
            If dtmToPayRefPeriod.Date = #1/1/1800# Then
                strNIWM = ""
            End If

            ' The header line is "H", scheme reference, window start, window end and "MA", with a
            ' trailing comma.
            strMarriedAllow = "MA"
            strHeaders = strRecType & "," & strPensionCode & "," & strPayReference & "," & strNIWM & "," & _
            strMarriedAllow & ","
            objStreamWriter.WriteLine(strHeaders)

            ' The column titles line; the detail line built further down gives its 29 fields in
            ' this same order.
            strFileDesc = "Record Type,Title,Gender,Forename 1,Forename 2,Surname,Date of Birth,National Insurance Number,Unique Identifier,Address 1,Address 2,Address 3,Address 4,Address 5,Home Phone Number,Mobile Phone Number,Personal Email Address,Date Employment Started,Starter/Leaver Flag,Employment Ended,AE Worker Group,AE Status,AE Date,Scheme Join Date,Opt Out Date,Opt In Date,Total Earnings Per PRP,Pensionable Earnings Per PRP,Date AE Information Received"
            objStreamWriter.WriteLine(strFileDesc)

            '************************************************************************************    

            'Get data to export for employees selected
            '**************************************************

            objEmps = New VELRERIX.clsEmployees
            ' Reused for every employee in the loop below; only its first item is read after each
            ' lookup.
            objAEGroups = New VELRERIX.clsAEGroups
            objLUTitles = New VELRERIX.clsLUTitles
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmps, "") Then
                ' The bar counts every company employee, including those on other pay frequencies
                ' that are skipped.
                With ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    .Maximum = objEmps.Count
                End With
                For Each objEmp In objEmps.CollectionObj
                    ' Values that must not carry over from the previous employee are reset here.
                    blnHasOpenPay = False
                    objEmpPenFund = Nothing
                    strAEWorkerGroup = ""
                    strAEStatus = ""
                    strAEDate = ""
                    intCounter = intCounter + 1
                    ProgressBar1.Value = intCounter

                    If objEmp.FKLUPayFrequency = intPayfrequency_int Then
                        objEmpPenFunds = New VELRERIX.clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmp.PKEmployee, objEmpPenFunds) Then
                            ' After this loop, objEmpPenFund holds this employee's last fund
                            ' enumerated, or Nothing if none was. The AE group lookup further
                            ' down uses it.
                            For Each objEmpPenFund In objEmpPenFunds.CollectionObj
                                ' Only auto-enrolment funds load their pension fund here; the
                                ' detail line does not use the fund's own fields.
                                If objEmpPenFund.AEPension Then
                                    objPenFunds = New VELRERIX.clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmpPenFund.FKPensionFund, objPenFunds) Then
                                        objPenFund = objPenFunds(1)
                                    End If
                                End If
                            Next
                        End If
                    End If

                    strDetailRecType = "D"

                    objLUTitles = New VELRERIX.clsLUTitles
                    ' Titles outside the six listed are replaced by Mr or Ms by gender; a gender
                    ' other than 0 or 1 keeps the original title.
                    If gobjVELRERIX.TorteTecSelectEntity("LUTitle", objEmp.FKLUTitle, objLUTitles) Then
                        strTitle = objLUTitles(1).Title
                        If strTitle <> "Mr" And strTitle <> "Mrs" And strTitle <> "Miss" And strTitle <> "Ms" And _
                        strTitle <> "Dr" And strTitle <> "Sir" Then
                            If objEmp.Gender = 0 Then
                                strTitle = "Mr"
                            ElseIf objEmp.Gender = 1 Then
                                strTitle = "Ms"
                            End If
                        End If
                    End If

                    strGender = ""
                    ' Gender 0 gives "Male", 1 gives "Female", and any other value leaves the
                    ' field blank.
                    If objEmp.Gender = 0 Then
                        strGender = "Male"
                    ElseIf objEmp.Gender = 1 Then
                        strGender = "Female"
                    End If

                    ' The first two space-separated words become the two forenames, e.g. "Anna
                    ' Marie Louise" gives "Anna" and "Marie", and the third name is dropped. A
                    ' single name leaves Forename 2 blank, and a leading space (IndexOf of 0) puts
                    ' the whole string in Forename 1.
                    intSpacer = objEmp.Forenames.IndexOf(" ")
                    If intSpacer > 0 Then
                        strForename1 = objEmp.Forenames.Substring(0, intSpacer)
                        strAddr3 = objEmp.Forenames.Substring(intSpacer + 1)
                        intSpacer = strAddr3.IndexOf(" ")
                        If intSpacer > 0 Then
                            strForename2 = strAddr3.Substring(0, intSpacer)
                        Else
                            strForename2 = strAddr3
                        End If
                    Else
                        strForename1 = objEmp.Forenames
                        strForename2 = ""
                    End If
                    'limiting the quantity of data passed
                    If strForename1.Trim.Length > 30 Then
                        strForename1 = strForename1.Substring(0, 30)
                    End If
                    If strForename2.Trim.Length > 30 Then
                        strForename2 = strForename2.Substring(0, 30)
                    End If
                    ' Forename fields are capped at 30 characters and the surname at 45.
                    strSurname = objEmp.Surname
                    If strSurname.Trim.Length > 45 Then
                        strSurname = strSurname.Substring(0, 45)
                    End If
                    dtmTemp1 = objEmp.DOB
                    strDateOfBirth = dtmTemp1.ToString("dd/MM/yyyy")
                    strDateOfBirthCheck = strDateOfBirth
                    dtmTemp1 = #1/1/1901#
                    If strDateOfBirthCheck < dtmTemp1.ToString("dd/MM/yyyy") Then
                        strDateOfBirth = ""
                    End If
                    strNINumber = objEmp.NINumber

                    ' The checkbox decides whether the unique identifier column carries the staff
                    ' number or the IR PR number.
                    If chkUseStaffNo.Checked Then
                        strUniqueIdentifier = objEmp.StaffNo
                    Else
                        strUniqueIdentifier = objEmp.IRPRNumber
                    End If

                    strAddress1 = objEmp.Address1
                    ' An empty Address 2 or Address 3 is written as "." so those columns are never
                    ' empty, while an empty Address 4 or postcode stays blank.
                    If objEmp.Address2 = "" Then
                        strAddress2 = "."
                    Else
                        strAddress2 = objEmp.Address2
                    End If
                    If objEmp.Address3 = "" Then
                        strAddress3 = "."
                    Else
                        strAddress3 = objEmp.Address3
                    End If
                    If Not objEmp.Address4 = "" Then
                        strAddress4 = objEmp.Address4
                    Else
                        strAddress4 = ""
                    End If

                    If Not objEmp.Postcode = "" Then
                        strAddress5 = objEmp.Postcode
                    Else
                        strAddress5 = ""
                    End If
                    strAddress1 = strAddress1.Replace(",", "")
                    strAddress2 = strAddress2.Replace(",", "")
                    strAddress3 = strAddress3.Replace(",", "")
                    strAddress4 = strAddress4.Replace(",", "")

                    If Not objEmp.PhoneNumber = "" Then
                        strHomePhoneNumber = objEmp.PhoneNumber
                    Else
                        strHomePhoneNumber = ""
                    End If
                    If Not objEmp.PhoneNumber2 = "" Then
                        strMobileNumber = objEmp.PhoneNumber2
                    Else
                        strMobileNumber = ""
                    End If
                    If Not objEmp.EmailAddress = "" Then
                        strEmail = objEmp.EmailAddress
                    Else
                        strEmail = ""
                    End If
                    dtmTemp1 = objEmp.JoinDate
                    strDateEmpStarted = dtmTemp1.ToString("dd/MM/yyyy")
                    strJoinDate = strDateEmpStarted
                    dtmTemp1 = #1/1/1901#
                    If strJoinDate < dtmTemp1.ToString("dd/MM/yyyy") Then
                        strDateEmpStarted = ""
                    End If

                    strStarterLeaverFlag = ""

                    ' Both tests are strict, so a join or leave date that falls exactly on the
                    ' window's first or last day sets no flag. When both dates lie inside the
                    ' window, "LS" replaces "NS".
                    If objEmp.JoinDate > dtmFromPayRefPeriod And objEmp.JoinDate < dtmToPayRefPeriod Then
                        strStarterLeaverFlag = "NS"
                    End If
                    If objEmp.LeaveDate > dtmFromPayRefPeriod And objEmp.LeaveDate < dtmToPayRefPeriod Then
                        strStarterLeaverFlag = "LS"
                        dtmTemp1 = objEmp.LeaveDate
                        strEmpEnded = dtmTemp1.ToString("dd/MM/yyyy")
                    Else
                        ' The employment-ended date is filled only for a leaver flagged in this
                        ' window.
                        strEmpEnded = ""
                    End If

                    ' Uses the fund left by the fund loop above; an employee with no funds, or on
                    ' another pay frequency, keeps a blank worker group.
                    If objEmpPenFund IsNot Nothing AndAlso gobjVELRERIX.TorteTecSelectEntity("AEGroup", objEmpPenFund.FKAEGroup, objAEGroups) Then
                        strAEWorkerGroup = objAEGroups(1).AEGroup.ToString
                    End If

                    ' Exit For here ends the whole employee loop, so no later employee is written;
                    ' the flag then makes the code below delete the file and show a warning.
                    If strAEWorkerGroup = "(None)" Then
                        blnNoAEGroup = True
                        Exit For
                    End If

                    'Worker group calculated as per meeting Thurs 22nd Nov 2012 a) Jobholder b)Entitled worker c)Non-Eligible Jobholder
                    objAEHistorys = New VELRERIX.clsAutoEnrolHistorys
                    ' Takes the employee's latest auto-enrolment history row by its type date;
                    ' with no history the status stays blank unless one of the overrides below
                    ' applies.
                    If gobjVELRERIX.TorteTecSelectEntityLatestByFK("AutoEnrolHistory", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.FKTypeDate, objAEHistorys, "Employee", objEmp.PKEmployee) Then
                        objAEHistory = objAEHistorys(1)

                        ' Because And binds tighter than Or in VB, QualTransferToAE applies only
                        ' to the EmpInQualifyingSchemePriorToStaging case and not to the four
                        ' before it.
                        If objAEHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnroled Or _
                           objAEHistory.AutoEnrolType = qgAutoEnrolment.qgAutoEnrolManualOptIn Or _
                           objAEHistory.AutoEnrolType = qgAutoEnrolment.EnrolmentOccurredAfterOptIn Or _
                           objAEHistory.AutoEnrolType = qgAutoEnrolment.qgAutoEnrolEnrolledbeforestaging Or _
                           objAEHistory.AutoEnrolType = qgAutoEnrolment.EmpInQualifyingSchemePriorToStaging And objEmp.QualTransferToAE Then
                            ' Only the "Eligible" status also records the AE date, taken from the
                            ' history row's type date.
                            strAEStatus = "Eligible"
                            dtmTemp1 = objAEHistory.TypeDate
                            strAEDate = dtmTemp1.ToString("dd/MM/yyyy")
                        ElseIf objAEHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAssessedasEntitledWorker Then
                            strAEStatus = "Entitled"
                        ElseIf objAEHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAssessedasNonEligibleJobholder Then
                            strAEStatus = "Non-Eligible"
                        Else
                            strAEStatus = "Not Applicable"
                        End If
                    End If
                    ' These overrides run in order, so the last one that applies wins. For
                    ' example, an employee in a qualifying scheme before staging whose postpone
                    ' date lies after the window end is written as "Not Known".
                    If objEmp.EmpInQualifyingSchemePriorToStaging = True Then
                        strAEStatus = "Already in Qualifying Scheme"
                    End If
                    If objEmp.ContractualEnrolment > #1/1/1901# Then
                        strAEStatus = "Contractual Enrolment"
                    End If
                    If objEmp.WorkerPostponeDate > dtmToPayRefPeriod Then
                        strAEStatus = "Not Known"
                    End If

                    ' The scheme join date is given only for "Entitled" workers and comes from
                    ' their opt-in enrolment date.
                    If strAEStatus = "Entitled" Then
                        dtmTemp1 = objEmp.OptInEnrolment
                        strSchemeJoinDate = dtmTemp1.ToString("dd/MM/yyyy")
                        strDateOptedIn = strSchemeJoinDate
                        dtmTemp1 = #1/1/1901#
                        If strDateOptedIn < dtmTemp1.ToString("dd/MM/yyyy") Then
                            strSchemeJoinDate = ""
                        End If

                    Else
                        strSchemeJoinDate = ""
                    End If
                    ' The opt-out date is produced for every status, unlike the join and opt-in
                    ' dates.
                    strOptOutDate = CDate(objEmp.JobholderOptOut).ToString("dd/MM/yyyy")
                    strDateOptOutFrom = strOptOutDate
                    dtmTemp1 = #1/1/1901#
                    If strDateOptOutFrom < dtmTemp1.ToString("dd/MM/yyyy") Then
                        strOptOutDate = ""
                    End If

                    ' The opt-in date is given only for "Non-Eligible" workers and also comes from
                    ' the opt-in enrolment date.
                    If strAEStatus = "Non-Eligible" Then
                        dtmTemp1 = objEmp.OptInEnrolment
                        strOptInDate = dtmTemp1.ToString("dd/MM/yyyy")
                        strDateOptInTo = strOptInDate
                        dtmTemp2 = #1/1/1901#
                        If strDateOptInTo < dtmTemp2.ToString("dd/MM/yyyy") Then
                            strOptInDate = ""
                        End If
                    Else
                        strOptInDate = ""
                    End If

                    objPays = New VELRERIX.clsPays

                    ' The query returns pays from the start period onward, so the TaxWM range and
                    ' frequency test below trims them to the selected periods.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmp.PKEmployee, vintStartPeriod, objPays) Then

                        For Each objPay In objPays.CollectionObj

                            ' When several pays match, the last one enumerated supplies the
                            ' earnings and the AE information date on the line.
                            If objPay.TaxWM >= vintStartPeriod And objPay.TaxWM <= vintEndPeriod And objPay.FKLUPayFrequency = intPayfrequency_int Then

                                If objPay.QualifyingEarnings > 0 Then
                                    ' The format gives two decimals and no thousands separator,
                                    ' e.g. 1234.5 becomes "1234.50"; zero or negative amounts are
                                    ' written as "0.00".
                                    strTotalEarningsPerPRP = objPay.QualifyingEarnings.ToString("################0.00")
                                Else
                                    strTotalEarningsPerPRP = "0.00"
                                End If
                                If objPay.PensionablePay > 0 Then
                                    strPensionableEarningsPerPRP = objPay.PensionablePay.ToString("################0.00")
                                Else
                                    strPensionableEarningsPerPRP = "0.00"
                                End If
                                If ReturnAEActiveMembershipDate(objEmp.PKEmployee, dtmCheckDate) Then
                                    strDateAEInfoReceived = dtmCheckDate.ToString("dd/MM/yyyy")
                                Else
                                    strDateAEInfoReceived = ""
                                End If
                                ' Marks that the employee has at least one pay in range, which is
                                ' the first condition for writing the detail line.
                                blnHasOpenPay = True
                            End If

                        Next

                    End If

                    ' The detail line is built here, so changes to any field after this point do
                    ' not reach the file.
                    strDetails = strDetailRecType & "," & strTitle & "," & strGender & "," & strForename1 & "," & strForename2 & "," & strSurname & "," & strDateOfBirth & _
                               "," & strNINumber & "," & strUniqueIdentifier & "," & strAddress1 & "," & strAddress2 & "," & strAddress3 & "," & strAddress4 & "," & strAddress5 & "," & strHomePhoneNumber & _
                    "," & strMobileNumber & "," & strEmail & "," & strDateEmpStarted & "," & strStarterLeaverFlag & "," & strEmpEnded & "," & strAEWorkerGroup & "," & strAEStatus & _
                     "," & strAEDate & "," & strSchemeJoinDate & "," & strOptOutDate & "," & strOptInDate & "," & strTotalEarningsPerPRP & "," & strPensionableEarningsPerPRP & "," & strDateAEInfoReceived

                    ' The 01/01/1901 default only feeds the ParseExact in the window test below,
                    ' which would otherwise be given an empty string; the line already built keeps
                    ' the blank AE date.
                    If strAEDate = "" Then
                        strAEDate = Format(#1/1/1901#, "dd/MM/yyyy")
                    End If

                    If blnHasOpenPay = True Then

                        ' Unlike the starter/leaver flag, these range tests include both window
                        ' ends. The line is written when any one of join, leave, opt-out, opt-in
                        ' or AE date falls inside the window; the AE date is compared through its
                        ' Julian value.
                        If objEmp.JoinDate >= dtmFromPayRefPeriod And objEmp.JoinDate <= dtmToPayRefPeriod Or _
                             objEmp.LeaveDate >= dtmFromPayRefPeriod And objEmp.LeaveDate <= dtmToPayRefPeriod Or _
                             objEmp.JobholderOptOut >= dtmFromPayRefPeriod And objEmp.JobholderOptOut <= dtmToPayRefPeriod Or _
                             objEmp.OptInEnrolment >= dtmFromPayRefPeriod And objEmp.OptInEnrolment <= dtmToPayRefPeriod Or _
                             CDate2Julian(Date.ParseExact(strAEDate, "dd/MM/yyyy", Nothing)) >= CDate2Julian(dtmFromPayRefPeriod) And CDate2Julian(Date.ParseExact(strAEDate, "dd/MM/yyyy", Nothing)) <= CDate2Julian(dtmToPayRefPeriod) Then
                            objStreamWriter.WriteLine(strDetails)
                            ' Counts only detail lines actually written, for the trailer.
                            intRecordCount = intRecordCount + 1
                        End If

                    End If

                Next

                'Cater for when loop is exited from and the number of records processed by the progress bar is not the number of records processed previously 
                ProgressBar1.Value = objEmps.Count
                ProgressBar1.Visible = False

            End If

            strReserved = "T"
            ' The trailer is "T" and the detail count; the header, column titles and trailer
            ' itself are not counted.
            strTrailer = strReserved & "," & intRecordCount.ToString

            objStreamWriter.WriteLine(strTrailer)

            ' Closed before the checks below so that the file can be deleted when a warning case
            ' applies.
            objStreamWriter.Close()

            ' The missing AE group case is checked first; in both warning cases the file is
            ' removed and the result stays False.
            If blnNoAEGroup Then
                DisplayWarningMessage("This pension fund contains employes who do not have an AE Group set, " & _
                                      "this field is mandatory for People's Pension." & _
                                      Environment.NewLine & Environment.NewLine & _
                                      "Set your employee AE groups with Employee Maintenance and re-export.")
                File.Delete(vstrFile)

            ElseIf Not blnHasSchemeRef Then
                DisplayWarningMessage("People's Pension requires a fund reference to be set. Enter your reference within Company > Pension Maintenance.")
                File.Delete(vstrFile)
            Else
                DisplayInformationMessage("File has been exported.")
                fblnReturn = True
            End If

        Catch ex As Exception
            With Err()
                ' Errors whose source is "NORSAVEL" are relabelled with this form and method name
                ' before being shown.
                If UCase(.Source) = "NORSAVEL" Then
                    ' Appending the current method's name gives the shown error a form-and-method
                    ' source.
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        Finally
            ' Covers the exception path, where Close above was never reached.
            If objStreamWriter IsNot Nothing Then objStreamWriter.Dispose()
            ' Assigning to the function name inside Finally sets the return value on both the
            ' success path and the error path.
            WritePeoplesMaintenance = fblnReturn
        End Try

    End Function
#End Region

End Class
