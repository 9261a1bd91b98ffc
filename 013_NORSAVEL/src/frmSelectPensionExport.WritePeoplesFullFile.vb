' Exports a comma-separated People's Pension full file for the current company and the chosen pay
' frequency. The file holds a header line, a fixed heading line, one detail line for each employee
' pay record in the selected period range, and a trailer that carries the detail count. A first
' pass over the company's employees checks whether any employee with a matching frequency has an
' auto-enrolment fund whose beneficiary type is People's Pension, and takes that fund's scheme
' reference for the header. The pay reference periods of the start and end periods supply the
' header dates, and the same span drives the starter and leaver flags in the second, writing pass.
' After the file is closed, flags gathered along the way decide whether it is kept with a success
' message or deleted with a warning.
Imports VELRERIX
Imports NorteTor
Imports NORMEVEX
Imports GalneRen1718

Partial Public Class frmSelectPensionExport
    Inherits Form

    ''' <summary>
    ''' Returns True only on the success branch at the end. Every warning branch and any exception
    ''' leave the default False. vintStartPeriod and vintEndPeriod are tax period numbers that bound
    ''' the pay records written, inclusive at both ends.
    ''' </summary>
    Private Function WritePeoplesFullFile(ByVal vstrFile As String, ByVal vstrFileType As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer, ByVal vstrPayFrequency As String) As Boolean
        Dim objEmployee As clsEmployee
        Dim objEmployees As clsEmployees
        Dim objBeneficiary As clsBeneficiary
        Dim objPtnBeneficiary As clsBeneficiarys
        Dim objBeneficiaryType As clsBeneficiaryType
        Dim objPtnBeneficiaryType As clsBeneficiaryTypes
        Dim objPensionFund As clsPensionFund
        Dim objPtnPensionFund As clsPensionFunds
        Dim objEmployeePensionFund As clsEmployeePensionFund
        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        Dim objAutoEnrolHistory As clsAutoEnrolHistory
        Dim objAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim objAEGroups As clsAEGroups
        Dim objLUTitles As clsLUTitles
        Dim objEmployeePay As VELRERIX.clsPay
        Dim objPays As clsPays
        Dim objPayPensionFund As clsPayPensionFund
        Dim objPayPensionFunds As clsPayPensionFunds
        Dim dtmClaimPeriodFrom As DateTime
        Dim dtmJoinDate As DateTime
        Dim dtmClaimPeriodTo As DateTime
        Dim dtmDisplay As DateTime
        Dim dtmAEInfoReceived As DateTime
        Dim intPRPDefinition As Integer
        Dim dblAmount As Double
        Dim strHeaderRecord As String = ""
        Dim strHeaderFileType As String = ""
        Dim strSchemeRef As String = ""
        Dim strTaxPeriodYear As String = ""
        Dim strTaxPeriodQuarter As String = ""
        Dim strFileType As String = ""
        Dim strColumnHeadings As String = ""
        Dim strLine As String = ""
        Dim strOdd As String = ""
        Dim strTitle As String = ""
        Dim strGender As String = ""
        Dim strForename As String = ""
        Dim strForeName2 As String = ""
        Dim strForeName3 As String = ""
        Dim strSurname As String = ""
        Dim strEmployeeBirthDate As String = ""
        Dim strNINo As String = ""
        Dim strUniquePayRefNumber As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strAddress3 As String = ""
        Dim strAddress4 As String = ""
        Dim strPostCode As String = ""
        Dim strPhoneNumber As String = ""
        Dim strPhoneNumber2 As String = ""
        Dim strEmailAddress As String = ""
        Dim strEmployeeStartDate As String = ""
        Dim strStarterLeaverFlag As String = ""
        Dim strLeaverDate As String = ""
        Dim strAENumber As String = ""
        Dim strAECategory As String = ""
        Dim strEmployeeAEDate As String = ""
        Dim strEmployeeOptInDate As String = ""
        Dim strEmployeeOptOutDate As String = ""
        Dim strEmployeeOptInWithin30Days As String = ""
        Dim strEmployeeEarnings As String = ""
        Dim strPensionablePay As String = ""
        Dim strEmployerPensionContribution As String = ""
        Dim strEmployeePensionContribution As String = ""
        Dim strMissingPartialPayrollCode As String = ""
        Dim strEACPremium As String = ""
        Dim strReenrolmentDate As String = ""
        Dim strOutput As String = ""
        Dim strTrailerFileType As String = ""
        Dim intRecordCount As Integer
        Dim intDetailCount As Integer
        Dim blnAnEmployeeFound As Boolean
        Dim blnSchemeFound As Boolean
        Dim blnNoEmployeesForFrequency As Boolean
        Dim blnFound As Boolean
        Dim blnEmployeeFound As Boolean
        Dim blnFoundPeoplesPension As Boolean
        Dim blnAEGroupsObjectFail As Boolean
        Dim intIndex As Integer
        Dim intResult As Integer
        intRecordCount = 0
        blnAnEmployeeFound = False
        blnSchemeFound = False
        ' Starts True and is cleared in the first pass once any employee with the chosen pay
        ' frequency is seen. If it stays True, the file is deleted at the end.
        blnNoEmployeesForFrequency = True
        Dim objPay As BRASAVEL.clsPay
        Dim objCompany As BRASAVEL.clsCompany
        Dim intPayFrequency As Integer

        objPay = New BRASAVEL.clsPay
        objCompany = New BRASAVEL.clsCompany

        ' Turns the frequency description into the key that is compared with each employee's and
        ' each pay record's FKLUPayFrequency.
        intPayFrequency = modMain.ReturnPayFrequencyFKForDescription(vstrPayFrequency)

        Dim objWriteFile As IO.StreamWriter = Nothing
        Try
            ' Opening the writer creates or truncates the target file before any check has run, so
            ' each failure branch at the end must delete it.
            objWriteFile = New IO.StreamWriter(vstrFile)

            'Create the header record

            'Create the Header Record
            strHeaderFileType = "H"

            objEmployees = New clsEmployees

            ' First pass: it only gathers the scheme reference and the flags, and writes nothing.
            ' It passes over People's Pension funds with an empty SchemeRef, so a later employee
            ' can still supply the reference.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees) Then

                For Each objEmployee In objEmployees.CollectionObj
                    If objEmployee.FKLUPayFrequency = intPayFrequency Then
                        'Select the pension fund for the employee
                        blnNoEmployeesForFrequency = False
                        objEmployeePensionFunds = New clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmployee.PKEmployee, objEmployeePensionFunds) Then
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                                ' Only auto-enrolment funds count. The fund, its beneficiary and
                                ' the beneficiary type are loaded in turn, and each step takes the
                                ' first item of the returned collection.
                                If objEmployeePensionFund.AEPension Then
                                    objPtnPensionFund = New clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPtnPensionFund) Then
                                        objPensionFund = objPtnPensionFund.Item(1)
                                        objPtnBeneficiary = New clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPensionFund.FKBeneficiary, objPtnBeneficiary) Then
                                            objBeneficiary = objPtnBeneficiary.Item(1)
                                            objPtnBeneficiaryType = New clsBeneficiaryTypes
                                            If (gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBeneficiary.FKBeneficiaryType, objPtnBeneficiaryType)) Then
                                                objBeneficiaryType = objPtnBeneficiaryType.Item(1)
                                                'This employee's pension is people's pension, check if number is set, then stop searching.
                                                If objBeneficiaryType.BeneficiaryType = "People's Pension" Then
                                                    ' An empty SchemeRef leaves blnSchemeFound False, so
                                                    ' the outer loop goes on looking at other employees.
                                                    If objPensionFund.SchemeRef <> "" Then
                                                        strSchemeRef = objPensionFund.SchemeRef
                                                        blnSchemeFound = True
                                                    End If
                                                    ' Set even when the reference is empty, so the two
                                                    ' failure messages at the end can tell a missing
                                                    ' People's Pension fund apart from a missing fund
                                                    ' reference.
                                                    blnFoundPeoplesPension = True
                                                    ' Leaves only this employee's fund loop. The
                                                    ' employee loop itself ends at the blnSchemeFound
                                                    ' check below.
                                                    Exit For ' ' We need only the first pension fund for this employee, exit when it is found
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If


                    ' The first non-empty reference found is the one used in the header, and the
                    ' remaining employees are not checked.
                    If blnSchemeFound Then
                        Exit For
                    End If
                Next
            End If


            gobjGlobalData.PayFrequency = intPayFrequency

            dtmDisplay = modMain.GetPayDate(vintStartPeriod)
            objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
            ' The reference period is worked out for the global current employee and company, not
            ' for any employee from the loops.
            objPay.GetPayReferencePeriod(dtmDisplay, dtmClaimPeriodFrom, dtmClaimPeriodTo, intPayFrequency, vintStartPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, intPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
            strTaxPeriodYear = dtmClaimPeriodFrom.ToString("dd/MM/yyyy")
            ' Holds the start period's from-date, because the second GetPayReferencePeriod call
            ' below overwrites dtmClaimPeriodFrom.
            dtmJoinDate = dtmClaimPeriodFrom
            ' A from-date that formats as 01/01/1800 is written as an empty header field. The end
            ' date below is handled the same way.
            If strTaxPeriodYear = "01/01/1800" Then
                strTaxPeriodYear = ""
            End If

            dtmDisplay = modMain.GetPayDate(vintEndPeriod)
            objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
            objPay.GetPayReferencePeriod(dtmDisplay, dtmClaimPeriodFrom, dtmClaimPeriodTo, intPayFrequency, vintEndPeriod, gobjGlobalData.CurrentEmployee.PKEmployee, intPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)
            strTaxPeriodQuarter = dtmClaimPeriodTo.ToString("dd/MM/yyyy")
            ' Restores the start period's from-date. From here on, dtmClaimPeriodFrom to
            ' dtmClaimPeriodTo runs from the start of the first selected period to the end of the
            ' last one, and the starter/leaver test depends on this span.
            dtmClaimPeriodFrom = dtmJoinDate
            If strTaxPeriodQuarter = "01/01/1800" Then
                strTaxPeriodQuarter = ""
            End If

            strFileType = "FL"

            'Write the Header to the CSV file.
            strHeaderRecord = strHeaderFileType & "," & strSchemeRef & "," & strTaxPeriodYear & "," & strTaxPeriodQuarter & "," & strFileType & ","
            ' The header reads H, scheme reference, span start, span end, FL, with a trailing
            ' comma. An empty reference still produces a header line, and the file is deleted
            ' later in that case.
            objWriteFile.WriteLine(strHeaderRecord)

            'Create the column headings
            strColumnHeadings = "Record Type,Title,Gender,Forename 1,Forename 2,Surname,Date of Birth,National Insurance Number,Unique Identifier,Address 1,Address 2,Address 3,Address 4,Address 5,Home Phone Number,Mobile Phone Number,Personal Email Address,Date Employment Started,Starter/Leaver Flag,Employment Ended,AE Worker Group,AE Status,AE Date,Scheme Join Date,Opt Out Date,Opt In Date,Total Earnings Per PRP,Pensionable Earnings Per PRP,Employer Pension Contribution,Employee Pension Contribution,Missing / Partial Pension Code,EAC/ELC Premium,Date AE Information Received"
            ' There are 33 headings, and the detail line supplies values in the same order. The
            ' postcode sits under Address 5, the second forename word under Forename 2, and the
            ' date from ReturnAEActiveMembershipDate under Date AE Information Received.
            objWriteFile.WriteLine(strColumnHeadings)

            'Create the Detail Records
            objEmployees = New clsEmployees
            objAEGroups = New clsAEGroups
            objLUTitles = New clsLUTitles

            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees) Then
                With ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    ' Maximum is the count of all the company's employees, not only those with the
                    ' chosen frequency, because the bar advances once per loop pass.
                    .Maximum = objEmployees.Count
                End With
                For Each objEmployee In objEmployees.CollectionObj
                    ' blnFound is reset for every employee and is the only gate on writing.
                    ' Employees of other frequencies skip the fund search, still build their
                    ' fields below, and are never written.
                    blnAnEmployeeFound = False
                    blnFound = False
                    intRecordCount = intRecordCount + 1
                    Me.ProgressBar1.Value = intRecordCount
                    If objEmployee.FKLUPayFrequency = intPayFrequency Then
                        'check and get the pension fund id for this employee

                        'Get the employee pension funds.
                        blnFound = False
                        objEmployeePensionFunds = New clsEmployeePensionFunds
                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmployee.PKEmployee, objEmployeePensionFunds) Then
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                                If objEmployeePensionFund.AEPension Then
                                    objAEGroups = New clsAEGroups
                                    strAENumber = ""

                                    ' strAENumber takes the group of each AE fund visited. After
                                    ' the Exit For below, it holds the group of the matched
                                    ' People's Pension fund. If the lookup fails, it stays empty.
                                    If gobjVELRERIX.TorteTecSelectEntity("AEGroup", objEmployeePensionFund.FKAEGroup, objAEGroups) Then
                                        strAENumber = objAEGroups.Item(1).AEGroup
                                    End If

                                    'Get the pension funds for this group.
                                    objPtnPensionFund = New clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPtnPensionFund) Then
                                        objPensionFund = objPtnPensionFund.Item(1)

                                        objPtnBeneficiary = New clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPensionFund.FKBeneficiary, objPtnBeneficiary) Then
                                            objBeneficiary = objPtnBeneficiary.Item(1)
                                            objPtnBeneficiaryType = New clsBeneficiaryTypes
                                            If (gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBeneficiary.FKBeneficiaryType, objPtnBeneficiaryType)) Then
                                                objBeneficiaryType = objPtnBeneficiaryType.Item(1)
                                                'Only if the Pension Fund's Beneficiary Type is People's Pension, Write the Records
                                                If objBeneficiaryType.BeneficiaryType = "People's Pension" Then
                                                    blnFound = True
                                                    ' objEmployeePensionFund still refers to this
                                                    ' matched fund after the loop, and the AE group
                                                    ' lookup further down reads its FKAEGroup.
                                                    Exit For ' ' We need only the first pension fund for this employee, exit when it is found
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    'Record Type
                    strOdd = "D"

                    objLUTitles = New clsLUTitles
                    If gobjVELRERIX.TorteTecSelectEntity("LUTitle", objEmployee.FKLUTitle, objLUTitles) Then
                        ' A title other than Mr, Mrs, Miss, Ms, Dr or Sir becomes Mr for Gender 0
                        ' and Ms for Gender 1. Any other gender value keeps the looked-up title.
                        strTitle = objLUTitles.Item(1).Title
                        'Title
                        If strTitle <> "Mr" And strTitle <> "Mrs" And strTitle <> "Miss" And strTitle <> "Ms" And strTitle <> "Dr" And strTitle <> "Sir" Then
                            If objEmployee.Gender = 0 Then
                                strTitle = "Mr"
                            ElseIf objEmployee.Gender = 1 Then
                                strTitle = "Ms"
                            End If
                        End If
                    End If

                    'Gender
                    strGender = ""
                    ' Gender 0 maps to Male and 1 to Female. Any other value leaves the field
                    ' empty.
                    If objEmployee.Gender = 0 Then
                        strGender = "Male"
                    ElseIf objEmployee.Gender = 1 Then
                        strGender = "Female"
                    End If

                    'Forename and Surname.
                    intIndex = objEmployee.Forenames.IndexOf(" ")
                    If intIndex > 0 Then
                        strForename = objEmployee.Forenames.Substring(0, intIndex)
                        strForeName2 = objEmployee.Forenames.Substring(intIndex + 1)
                        intIndex = strForeName2.IndexOf(" ")
                        If intIndex > 0 Then
                            strForeName3 = strForeName2.Substring(0, intIndex)
                        Else
                            strForeName3 = strForeName2
                        End If
                    Else
                        strForename = objEmployee.Forenames
                        strForeName3 = ""
                    End If

                    ' Forenames are cut to 30 characters and the surname to 45. The length test
                    ' uses the trimmed value, while Substring cuts the untrimmed one.
                    If strForename.Trim.Length > 30 Then
                        strForename = strForename.Substring(0, 30)
                    End If
                    If strForeName3.Trim.Length > 30 Then
                        strForeName3 = strForeName3.Substring(0, 30)
                    End If

                    strSurname = objEmployee.Surname
                    If strSurname.Trim.Length > 45 Then
                        strSurname = strSurname.Substring(0, 45)
                    End If

                    '' Birth Date
                    strEmployeeBirthDate = objEmployee.DOB.ToString("dd/MM/yyyy")

                    If strEmployeeBirthDate < #1/1/1901#.ToString("dd/MM/yyyy") Then
                        strEmployeeBirthDate = ""
                    End If

                    'NI No.
                    strNINo = objEmployee.NINumber

                    ' Employee PRP number
                    If chkUseStaffNo.Checked Then
                        ' The Unique Identifier column takes the staff number when the checkbox is
                        ' ticked, and IRPRNumber otherwise.
                        strUniquePayRefNumber = objEmployee.StaffNo
                    Else
                        strUniquePayRefNumber = objEmployee.IRPRNumber
                    End If


                    'Address

                    strAddress1 = objEmployee.Address1
                    ' An empty second or third address line is sent as a single dot. An empty
                    ' fourth line or postcode stays empty.
                    If objEmployee.Address2 = "" Then
                        strAddress2 = "."
                    Else
                        strAddress2 = objEmployee.Address2
                    End If
                    If objEmployee.Address3 = "" Then
                        strAddress3 = "."
                    Else
                        strAddress3 = objEmployee.Address3
                    End If
                    If objEmployee.Address4 <> "" Then
                        strAddress4 = objEmployee.Address4
                    Else
                        strAddress4 = ""
                    End If
                    If objEmployee.Postcode <> "" Then
                        strPostCode = objEmployee.Postcode
                    Else
                        strPostCode = ""
                    End If

                    'Remove all commas in address

                    strAddress1 = strAddress1.Replace(",", "")
                    ' Fields are joined with bare commas and no quoting, so a comma inside an
                    ' address line would shift every later column. Names, postcode, phone numbers
                    ' and email are not stripped.
                    strAddress2 = strAddress2.Replace(",", "")
                    strAddress3 = strAddress3.Replace(",", "")
                    strAddress4 = strAddress4.Replace(",", "")


                    If objEmployee.PhoneNumber <> "" Then
                        strPhoneNumber = objEmployee.PhoneNumber
                    Else
                        strPhoneNumber = ""
                    End If

                    If objEmployee.PhoneNumber2 <> "" Then
                        strPhoneNumber2 = objEmployee.PhoneNumber2
                    Else
                        strPhoneNumber2 = ""
                    End If

                    '''' Email Address
                    If objEmployee.EmailAddress <> "" Then
                        strEmailAddress = objEmployee.EmailAddress
                    Else
                        strEmailAddress = ""
                    End If

                    'Date Employment Started
                    strEmployeeStartDate = objEmployee.JoinDate.ToString("dd/MM/yyyy")

                    If strEmployeeStartDate < #1/1/1901#.ToString("dd/MM/yyyy") Then
                        strEmployeeStartDate = ""
                    End If

                    'Starter/Leaver Flag
                    strStarterLeaverFlag = ""

                    ' Both tests are strict, so a join or leave date equal to either end of the
                    ' span gets no flag. When both dates fall inside, the later LS test wins and
                    ' the leaver date is filled.
                    If objEmployee.JoinDate > dtmClaimPeriodFrom And objEmployee.JoinDate < dtmClaimPeriodTo Then
                        strStarterLeaverFlag = "NS"
                    End If

                    If objEmployee.LeaveDate > dtmClaimPeriodFrom And objEmployee.LeaveDate < dtmClaimPeriodTo Then
                        strStarterLeaverFlag = "LS"
                        strLeaverDate = objEmployee.LeaveDate.ToString("dd/MM/yyyy")
                    Else
                        strLeaverDate = ""
                    End If

                    'Employment Ended
                    '' Included in Start/Leaver Flag

                    'AE Number
                    ''Employee's AE Group
                    If blnFound AndAlso gobjVELRERIX.TorteTecSelectEntity("AEGroup", objEmployeePensionFund.FKAEGroup, objAEGroups) Then
                        strAENumber = objAEGroups.Item(1).AEGroup.ToString
                    End If
                    If blnFound AndAlso strAENumber = "(None)" Then
                        blnAEGroupsObjectFail = True
                        ' This Exit For leaves the employee loop itself, so no later employee is
                        ' processed. The bar is still reset, the trailer is still written, and the
                        ' AE group branch at the end deletes the file.
                        Exit For
                    End If

                    'AE Status
                    Select Case objEmployee.AECategory
                        Case qgAECategory.qgEligibleJobholder
                            strAECategory = "Eligible"
                        Case qgAECategory.qgEntitledWorker
                            strAECategory = "Entitled"
                        Case qgAECategory.qgNonEligibleJobholder
                            strAECategory = "Non-Eligible"
                        Case Else
                            strAECategory = "Not Applicable"
                    End Select
                    ' The overrides run in order and the last true one wins: a prior qualifying
                    ' scheme, then a contractual enrolment date after 1901, then a postponement
                    ' date beyond the span. For example, an eligible jobholder whose postponement
                    ' ends after dtmClaimPeriodTo is reported as Not Known.
                    If objEmployee.EmpInQualifyingSchemePriorToStaging Then
                        strAECategory = "Already in Qualifying Scheme"
                    End If
                    If objEmployee.ContractualEnrolment > #1/1/1901# Then
                        strAECategory = "Contractual Enrolment"
                    End If
                    If objEmployee.WorkerPostponeDate > dtmClaimPeriodTo Then
                        strAECategory = "Not Known"
                    End If

                    'AE Date
                    If strAECategory = "Eligible" Then
                        ' The AE date is filled only for Eligible workers, so any override above
                        ' also leaves it empty.
                        strEmployeeAEDate = ""
                        objAutoEnrolHistorys = New clsAutoEnrolHistorys
                        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", objEmployee.PKEmployee, objAutoEnrolHistorys) Then
                            ' Takes the TypeDate of the first history record, in the order
                            ' returned, whose type is one of the listed kinds. PensionEndDate
                            ' counts only when QualTransferToAE is set. With no match, the field
                            ' stays empty.
                            For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                                'If auto enrolment status of employee is enrolled OR leaver OR transfer in OR opt in within 32 days THEN use engagementdate
                                If objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnroled Or objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmpInQualifyingSchemePriorToStaging Or objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.DateOptOut Or objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EnrolmentOccurredAfterOptIn Or (objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.PensionEndDate And objEmployee.QualTransferToAE = True) Then
                                    strEmployeeAEDate = objAutoEnrolHistory.TypeDate.ToString("dd/MM/yyyy")
                                    Exit For
                                End If
                            Next
                        End If
                    Else
                        strEmployeeAEDate = ""
                    End If

                    'Scheme Join Date
                    If strAECategory = "Entitled" Then
                        ' Scheme Join Date carries the opt-in enrolment date only for Entitled
                        ' workers. The Opt In Date column further down carries the same date only
                        ' for Non-Eligible workers.
                        strEmployeeOptInDate = objEmployee.OptInEnrolment.ToString("dd/MM/yyyy")
                        If strEmployeeOptInDate < #1/1/1901#.ToString("dd/MM/yyyy") Then
                            strEmployeeOptInDate = ""
                        End If
                    Else
                        strEmployeeOptInDate = ""
                    End If

                    'Opt Out Date
                    strEmployeeOptOutDate = objEmployee.JobholderOptOut.ToString("dd/MM/yyyy")

                    ' This test is on the DateTime value itself: an opt-out before 1901 is treated
                    ' as unset and blanked.
                    If objEmployee.JobholderOptOut < #1/1/1901# Then
                        strEmployeeOptOutDate = ""
                    End If

                    'Opt In Date
                    If strAECategory = "Non-Eligible" Then
                        strEmployeeOptInWithin30Days = objEmployee.OptInEnrolment.ToString("dd/MM/yyyy")
                        If strEmployeeOptInWithin30Days < #1/1/1901#.ToString("dd/MM/yyyy") Then
                            strEmployeeOptInWithin30Days = ""
                        End If
                    Else
                        strEmployeeOptInWithin30Days = ""
                    End If
                    'Total Earnings Per Pay RUn
                    'Pensionable Earnings Per Pay Run
                    objPays = New clsPays
                    ' Every pay record from the start period onward is fetched, then narrowed to
                    ' periods in the selected range and to the chosen frequency. Each surviving
                    ' record produces its own detail line, so an employee paid in three periods of
                    ' the range gets three lines.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, vintStartPeriod, objPays) Then
                        For Each objEmployeePay In objPays.CollectionObj
                            If objEmployeePay.TaxWM >= vintStartPeriod And objEmployeePay.TaxWM <= vintEndPeriod And objEmployeePay.FKLUPayFrequency = intPayFrequency Then
                                If objEmployeePay.QualifyingEarnings > 0 Then
                                    dblAmount = objEmployeePay.QualifyingEarnings
                                    ' The format gives two decimals, no grouping separator and at
                                    ' least one integer digit, so 1234.5 becomes 1234.50. Zero or
                                    ' negative amounts are written as 0.00, and the same applies
                                    ' to the amounts below.
                                    strEmployeeEarnings = dblAmount.ToString("################0.00")
                                Else
                                    strEmployeeEarnings = "0.00"
                                End If

                                If objEmployeePay.PensionablePay > 0 Then
                                    dblAmount = objEmployeePay.PensionablePay
                                    strPensionablePay = dblAmount.ToString("################0.00")
                                Else
                                    strPensionablePay = "0.00"
                                End If

                                objPayPensionFunds = New clsPayPensionFunds
                                ' These defaults are set per pay record, so one record's
                                ' contributions or code never carry over to the next. When one pay
                                ' has several AE rows, the last row's values are the ones written.
                                strEmployerPensionContribution = "0.00"
                                strEmployeePensionContribution = "0.00"
                                strMissingPartialPayrollCode = ""
                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", objEmployeePay.PKPay, objPayPensionFunds) Then
                                    For Each objPayPensionFund In objPayPensionFunds.CollectionObj
                                        If objPayPensionFund.AEPension Then
                                            If objPayPensionFund.MPER > 0 Then
                                                dblAmount = objPayPensionFund.MPER
                                                strEmployerPensionContribution = dblAmount.ToString("################0.00")
                                            Else
                                                strEmployerPensionContribution = "0.00"
                                            End If

                                            If objPayPensionFund.MPEE > 0 Then
                                                dblAmount = objPayPensionFund.MPEE
                                                strEmployeePensionContribution = dblAmount.ToString("################0.00")
                                            Else
                                                strEmployeePensionContribution = "0.00"
                                            End If
                                            ' Each comparison with blnPartial, which is True, just
                                            ' tests the condition, and the first true one sets the
                                            ' code. A leave date after 1901 gives 1, SMP above
                                            ' zero gives 3, SPP above zero gives 3, zero
                                            ' EePensionablePay gives 5, and an opt-out after 1901
                                            ' gives 4. An opted-out worker with zero
                                            ' EePensionablePay gets 5, because that test comes
                                            ' first.
                                            Dim blnPartial As Boolean = True

                                            If blnPartial = (objEmployee.LeaveDate > #1/1/1901#) Then
                                                'Employee no longer employed
                                                strMissingPartialPayrollCode = "1"
                                            ElseIf blnPartial = (objEmployeePay.SMP > 0) Then
                                                'Employer on holiday or on maternity
                                                strMissingPartialPayrollCode = "3"
                                            ElseIf blnPartial = (objEmployeePay.SPP > 0) Then
                                                'Employer on holiday or on paternity
                                                strMissingPartialPayrollCode = "3"
                                            ElseIf blnPartial = (objPayPensionFund.EePensionablePay = 0) Then
                                                'Employer on holiday - Dont know their patternity
                                                strMissingPartialPayrollCode = "5"
                                            ElseIf blnPartial = (objEmployee.JobholderOptOut > #1/1/1901#) Then
                                                'Employer has opted out
                                                strMissingPartialPayrollCode = "4"
                                            Else
                                                strMissingPartialPayrollCode = ""
                                            End If

                                        End If
                                    Next
                                Else
                                    strEmployerPensionContribution = "0.00"
                                    strEmployeePensionContribution = "0.00"
                                End If

                                'EAC/ELC Premium
                                strEACPremium = ""

                                'Reenrolment Date

                                If modGeneric.ReturnAEActiveMembershipDate(objEmployee.PKEmployee, dtmAEInfoReceived) Then
                                    ' Fills the last column when ReturnAEActiveMembershipDate
                                    ' returns True and sets the date. Otherwise the column is
                                    ' empty.
                                    strReenrolmentDate = dtmAEInfoReceived.ToString("dd/MM/yyyy")
                                Else
                                    strReenrolmentDate = ""
                                End If

                                ' Values follow the heading order one for one. strForeName2 is
                                ' only an intermediate and is not written, while strForeName3
                                ' fills Forename 2.
                                strLine = strOdd & "," & strTitle & "," & strGender & "," & strForename & "," & strForeName3 & "," & strSurname & "," & strEmployeeBirthDate & "," & strNINo & "," & strUniquePayRefNumber & "," & strAddress1 & "," & strAddress2 & "," & strAddress3 & "," & strAddress4 & "," & strPostCode & "," & strPhoneNumber & "," & strPhoneNumber2 & "," & strEmailAddress & "," & strEmployeeStartDate & "," & strStarterLeaverFlag & "," & strLeaverDate & "," & strAENumber & "," & strAECategory & "," & strEmployeeAEDate & "," & strEmployeeOptInDate & "," & strEmployeeOptOutDate & "," & strEmployeeOptInWithin30Days & "," & strEmployeeEarnings & "," & strPensionablePay & "," & strEmployerPensionContribution & "," & strEmployeePensionContribution & "," & strMissingPartialPayrollCode & "," & strEACPremium & "," & strReenrolmentDate
                                blnEmployeeFound = True

                                ' Only employees matched to a People's Pension fund who are not
                                ' subcontractors are written, and only written lines count toward
                                ' the trailer. blnEmployeeFound is always True at this point.
                                If blnFound And blnEmployeeFound And objEmployee.Subcontractor = False Then
                                    objWriteFile.WriteLine(strLine)
                                    intDetailCount = intDetailCount + 1
                                End If
                            End If
                        Next
                    End If
                Next
                ' Also runs after the Exit For on a missing AE group, so the bar is hidden in both
                ' cases.
                Me.ProgressBar1.Value = objEmployees.Count
                Me.ProgressBar1.Visible = False
            End If

            ''Finally create the footer/trailer record
            strTrailerFileType = "T"
            ' The trailer is T followed by the number of detail lines actually written, not the
            ' number of employees or pay records read.
            strOutput = strTrailerFileType & "," & intDetailCount.ToString
            objWriteFile.WriteLine(strOutput)

            ' The writer has to be closed before any branch below can delete the file.
            objWriteFile.Close()

            ' The checks run in this order, and only the first failing one is reported. Each
            ' failure deletes the file and returns False.
            If blnNoEmployeesForFrequency Then
                modGeneric.DisplayWarningMessage("No employees were found for this pay frequency.")
                IO.File.Delete(vstrFile)
            ElseIf blnAEGroupsObjectFail Then
                modGeneric.DisplayWarningMessage("This pension fund contains employees who do not have an AE Group set, this is a mandatory field for People's Pension." & Environment.NewLine & Environment.NewLine & "Set your employee AE groups with Employee Maintenance and re-export.")
                IO.File.Delete(vstrFile)
            ElseIf blnFoundPeoplesPension = False Then
                intResult = MsgBox("A pension with a beneficiary type of People's Pension cannot be found. Would you like to set your beneficiary type now?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                ' 6 is the Yes result of the Yes/No box. Show opens the beneficiaries form without
                ' waiting for it to close, and the file is deleted either way.
                If intResult = 6 Then
                    Dim frmBeneficiaries As New frmBeneficiaries
                    frmBeneficiaries.Show()
                End If
                IO.File.Delete(vstrFile)
            ElseIf blnSchemeFound = False Then
                modGeneric.DisplayWarningMessage("People's Pension requires a fund reference to be set. Enter your reference within Company > Pension Maintenance.")
                IO.File.Delete(vstrFile)
            Else
                modGeneric.DisplayInformationMessage("File has been exported.")
                ' The only assignment of True to the result.
                WritePeoplesFullFile = True
            End If

        Catch exError As Exception
            ' Only errors whose source is this project name are relabelled with the form and
            ' method name before being shown.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            ' Also closes the writer on the exception path. On the normal path it was already
            ' closed above.
            If objWriteFile IsNot Nothing Then objWriteFile.Close()
        End Try
    End Function

End Class
