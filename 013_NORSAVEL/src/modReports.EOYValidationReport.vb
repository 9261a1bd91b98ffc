' Runs the EOY validation pass for one company. It tidies company, agent, contact, employee and
' PayNI records in place and saves them. Each broken rule is filed as an EOYValidation row through
' InsertEOYValidation and counted in llngValidationCount. Company-level checks run first, then,
' for each selected employee, the personal details, tax code, NI letter, pays and per-code NI band
' totals. The count decides the result: in multi-select mode it is added to the caller's running
' total and the rows are kept, otherwise the report is run and the company's rows are deleted. A
' closing check on submission status can still change that result, and a Developer configuration
' skips every check and returns True.
Option Strict Off
Option Explicit On

Imports VELRERIX
Partial Module modReports

    ''' <summary>
    ''' Returns True when the checks inserted no validation rows and False when they did, before the
    ''' submission-status check at the end can change it. The three level field/value pairs choose
    ''' employees by level when the first field is not qgDisplayLevelNone. Otherwise vlngPKEmployee
    ''' above zero picks that one employee, and zero or less picks every employee of the company.
    ''' rlngValidationCount is only added to, and only in multi-select mode, so a caller can pass
    ''' one variable for several companies and read the combined count afterwards.
    ''' </summary>
    Public Function EOYValidationReport(ByVal vlngPKCompany As Integer, ByVal vblnShowProgressBar As Boolean, ByVal vlngPKEmployee As Integer, ByVal vlngWhereLevel1Field As modEnums.qgDisplayLevelsEnum, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As modEnums.qgDisplayLevelsEnum, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As modEnums.qgDisplayLevelsEnum, ByVal vlngWhereLevel3Value As Integer, Optional ByRef rlngValidationCount As Long = 0, Optional ByVal vblnMultiSelect As Boolean = False) As Boolean

        ' Item 1 of this collection is the company under validation and is read right through the
        ' company and employee checks. The collection is replaced with the list of viewable
        ' companies only in the already-submitted branch at the very end.
        Dim lobjCompanys As VELRERIX.clsCompanys = New VELRERIX.clsCompanys
        Dim lobjContacts As VELRERIX.clsContacts
        Dim lobjEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds
        Dim lobjEmployees As VELRERIX.clsEmployees
        Dim lobjEoytotals As VELRERIX.clsEoytotals
        Dim lobjFBIRegistrations As VELRERIX.clsFBIRegistrations
        Dim lobjLUNICodes As VELRERIX.clsLUNICodes
        Dim lobjPayNIs As VELRERIX.clsPayNIs
        ' Not a database read. For each employee it is rebuilt as one entry per FKLUNICode, each
        ' entry holding that code's band amounts summed over all of the employee's counted pays.
        ' It feeds the per-code limit and director checks.
        Dim lobjPayNITins As VELRERIX.clsPayNIs
        Dim lobjPays As VELRERIX.clsPays
        Dim lobjPensionFunds As VELRERIX.clsPensionFunds
        Dim lobjPreviousEmployments As VELRERIX.clsPreviousEmployments
        Dim lobjTaxDistricts As VELRERIX.clsTaxDistricts

        Dim lobjLUNICodeTemp As VELRERIX.clsLUNICodes

        ' Per-employee running sums over PayNI rows; they are all set back to zero just before
        ' each employee's pays are read. lcurNIEarnings is also used first for the company
        ' incentive total, which starts from its initial zero.
        Dim lcurLELToET As Double
        Dim lcurETToUAP As Double
        Dim lcurLELToPT As Double
        Dim lcurTotalNi As Double
        Dim lcurNIEarnings As Double
        Dim lcurTotalNiEer As Double
        Dim lcurSuperComp As Double
        Dim lcurTotalTaxPay As Double
        Dim lcurTotalTax As Double
        Dim lcurUAPToUELCumulative As Double
        Dim lcurUpto2LELCumulative As Double

        ' Per-employee totals taken from the per-code entries; zeroed at the top of each
        ' employee's pass and added to at the end of each per-code loop step.
        Dim lcurUP2LELTotal As Double
        Dim lcurLELToSecTTotal As Double
        Dim lcurSecTToPriTTotal As Double
        Dim lcurPriTToUAPTotal As Double
        Dim lcurUAPToUELTotal As Double

        ' Filled by ReturnBands; the per-code checks for an employee run only when that call
        ' returns True.
        Dim lcurUAPBand As Double
        Dim lcurETBand As Double
        Dim lcurLELBand As Double
        Dim lcur2LELBand As Double

        Dim lintPos2 As Integer
        Dim lintPos3 As Integer
        ' Each validation row inserted by the checks adds one here. The end of the function tests
        ' only whether this is above zero to decide pass or fail, so a new check must raise this
        ' count as well as insert its row.
        Dim llngValidationCount As Long
        Dim llngCounter As Long

        Dim lblnFound As Boolean
        ' Shared between the FBIRegistration loop and the employee loop. It is reset after each
        ' save, so one record's pending changes do not cause another record to be saved.
        Dim lblnChanged As Boolean
        Dim lblnEmployeeChanged As Boolean
        Dim lblnPostcodeChanged As Boolean
        ' Set when a contact's forename or surname was tidied. It triggers one Contact save and is
        ' cleared straight after, so the agent contacts and the principal contact can share it.
        Dim blnStringsBeenTidied As Boolean
        Dim lblnFoundNICode As Boolean
        ' Gathers company name and address changes into one Company update after all five fields
        ' have been looked at.
        Dim lpblnChangesMade As Boolean
        Dim llngIntCount As Integer
        Dim lstrNewValue As String = ""
        ' A blank employee that is passed to InsertEOYValidation for company-level messages, so
        ' those rows are not tied to a real employee. Most such inserts first replace it with a
        ' fresh blank object, and a few reuse whichever blank one it already holds. Because it is
        ' created here, it is never Nothing when first used.
        Dim lobjEmployeeTemp As VELRERIX.clsEmployee = New VELRERIX.clsEmployee
        Dim lstrNewStirngValue As String = ""
        ' Created even when no progress bar is shown, so the Catch block always has an object to
        ' dispose unless the normal close already ran. The shown case builds a second instance
        ' before displaying it.
        Dim lfrmProgress As New frmProgress
        Dim lstrNewPayRef As String = ""
        Dim lobjCompany As VELRERIX.clsCompany
        Dim lstrCompanyAddress As String = ""
        Dim lstrNewAddressValue As String = ""
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim lobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim lobjFBIRegistration As VELRERIX.clsFBIRegistration
        Dim lobjPayNI As VELRERIX.clsPayNI
        Dim lobjPay As VELRERIX.clsPay
        Dim lobjPNITemp As VELRERIX.clsPayNI
        Dim lobjPensionFund As VELRERIX.clsPensionFund
        ' Used only by the per-code director checks: the first flag goes with the ET-to-UAP test
        ' and the second with the UAP-to-UEL test. Both start False for each employee.
        Dim lblnFirstCompany As Boolean = False
        Dim lblnSecondCompany As Boolean = False
        Dim lblnUpto2 As Boolean

        Dim lfrm As frmProgress
        ' Holds the NI letter of the previous PayNI row within the same pay. It is emptied after
        ' each pay, so letters are compared only inside one pay and only with the row just before.
        Dim lstrHoldingStrip As String = ""
        ' Set for each pension fund from its ECONSCONSelection value before the SCON check.
        Dim lstrSCON As String
        Dim lstrSuffix As String
        ' Receives the corrected staff number from ValidateStaffNumber; emptied before each call.
        Dim lstrStaffNoReturned As String

        Try

            ' The bar starts on a 0 to 100 scale. Once employees are loaded, its maximum becomes
            ' the employee count plus one and it moves one step per validated employee.
            If vblnShowProgressBar Then
                lfrmProgress = New frmProgress

                lfrm = lfrmProgress
                lfrm.Show()
                lfrm.Text = "EOY Validation"
                lfrm.lblInfo.Text = "Validating ..."
                lfrm.prgProgress.Minimum = 0
                lfrm.prgProgress.Maximum = 100
                lfrm.prgProgress.Value = 1

                ' Only the alias is cleared. The form stays open through lfrmProgress until it is
                ' closed after validation.
                lfrm = Nothing
            End If

            ' With a Developer configuration none of the checks, tidies or saves run and the
            ' function moves straight to the closing steps with a True result.
            If Not gobjGlobalData.CurrentConfiguration.Developer Then


                'Pot 2 34 Validate company name
                ' DO THIS TO stop Multiconds/All FROM DOING THIS ACCIDENTALLY/DELIBERATELY
                lobjCompanys = New VELRERIX.clsCompanys

                ' TorteTecSelectEntity fills the collection by primary key, and only item 1 is
                ' read. Company tidying happens only when the select succeeds.
                If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompanys) Then
                    lstrNewStirngValue = lobjCompanys(1).CompanyName
                    ' A True result is taken to mean the passed string was altered, and only then
                    ' is it written back. The name is also trimmed and saved at once. Because this
                    ' sets lpblnChangesMade, the company is saved again after the address lines
                    ' have been tidied.
                    If StripInvalidCharOutOfCompany(lstrNewStirngValue) Then
                        lobjCompanys(1).CompanyName = Trim(lstrNewStirngValue)
                        lpblnChangesMade = True

                        lblnFound = gobjVELRERIX.TorteTecUpdateEntity("Company", lobjCompanys(1))
                    End If
                    ' Address lines are tidied in the order 2, 3, 4, 1. Each change only sets
                    ' lpblnChangesMade, so all address changes go out in the single update below.
                    lstrNewAddressValue = lobjCompanys(1).Address2
                    If StripInvalidCharOutOfCompany(lstrNewAddressValue) Then
                        lobjCompanys(1).Address2 = lstrNewAddressValue
                        lpblnChangesMade = True
                    End If
                    lstrNewAddressValue = lobjCompanys(1).Address3
                    If StripInvalidCharOutOfCompany(lstrNewAddressValue) Then
                        lobjCompanys(1).Address3 = lstrNewAddressValue
                        lpblnChangesMade = True
                    End If
                    lstrNewAddressValue = lobjCompanys(1).Address4
                    If StripInvalidCharOutOfCompany(lstrNewAddressValue) Then
                        lobjCompanys(1).Address4 = lstrNewAddressValue
                        lpblnChangesMade = True
                    End If
                    lstrNewAddressValue = lobjCompanys(1).Address1
                    If StripInvalidCharOutOfCompany(lstrNewAddressValue) Then
                        lobjCompanys(1).Address1 = lstrNewAddressValue
                        lpblnChangesMade = True
                    End If
                    If lpblnChangesMade Then
                        lblnFound = gobjVELRERIX.TorteTecUpdateEntity("Company", lobjCompanys(1))
                    End If
                End If

                lobjEoytotals = New VELRERIX.clsEoytotals
                ' Sums Incentive over items 1 to 12 of the company's EOYTotal rows, read by
                ' position. Example: twelve rows of 70 give 840, which is over 825 and inserts one
                ' company-level row. Twelve rows of 68.75 give exactly 825 and pass, because the
                ' test is strictly greater than.
                If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, lobjEoytotals) Then
                    For llngIntCount = 1 To 12
                        lcurNIEarnings = lcurNIEarnings + lobjEoytotals(llngIntCount).Incentive
                    Next llngIntCount
                    If lcurNIEarnings > 825 Then
                        llngValidationCount += 1
                        lobjEmployeeTemp = New VELRERIX.clsEmployee
                        InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Incentive Payment cannot be more than £825.")
                    End If
                End If

                lobjFBIRegistrations = New VELRERIX.clsFBIRegistrations

                ' Every FBIRegistration row returned by TorteTecSelectEntities is tidied and
                ' checked, and any problem found is filed under vlngPKCompany.
                If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectAll, lobjFBIRegistrations) Then
                    For Each lobjFBIRegistration In lobjFBIRegistrations.CollectionObj
                        With lobjFBIRegistration
                            ' lblnChanged starts from whether the company name lost invalid
                            ' characters. The trimmed name is written back either way, but only a
                            ' strip result marks the registration for saving.
                            lblnChanged = False
                            lstrNewStirngValue = .Company
                            lblnChanged = StripInvalidCharOutOfCompany(lstrNewStirngValue)
                            .Company = Trim(lstrNewStirngValue)

                            If Len(Trim(.AgentID)) > 0 And Len(.Company) > 0 Then
                                If Len(.AgentAddressLine1) = 0 Or Len(.AgentPostCode) = 0 Then
                                    llngValidationCount += 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Address line 1 and PostCode must be entered")
                                End If
                            End If

                            If Len(Trim(.AgentAddressLine3)) = 0 And Len(Trim(.AgentAddressLine4)) > 0 Then
                                .AgentAddressLine3 = Trim(.AgentAddressLine4)
                                .AgentAddressLine4 = ""
                                lblnChanged = True
                            End If
                            If Len(Trim(.AgentAddressLine2)) = 0 And Len(Trim(.AgentAddressLine3)) > 0 Then
                                .AgentAddressLine2 = Trim(.AgentAddressLine3)
                                .AgentAddressLine3 = ""
                                lblnChanged = True
                            End If
                            If Len(Trim(.AgentAddressLine1)) = 0 And Len(Trim(.AgentAddressLine2)) > 0 Then
                                .AgentAddressLine1 = Trim(.AgentAddressLine2)
                                .AgentAddressLine2 = ""
                                lblnChanged = True
                            End If
                            ' Invalid-character stripping runs after the move-up, so it works on
                            ' the lines in their final positions.
                            lstrNewValue = .AgentAddressLine1
                            If StripInvalidCharOutOfCompany(lstrNewValue) Then
                                .AgentAddressLine1 = lstrNewValue
                                lblnChanged = True
                            End If

                            lstrNewValue = .AgentAddressLine2
                            If StripInvalidCharOutOfCompany(lstrNewValue) Then
                                .AgentAddressLine2 = lstrNewValue
                                lblnChanged = True
                            End If

                            lstrNewValue = .AgentAddressLine3
                            If StripInvalidCharOutOfCompany(lstrNewValue) Then
                                .AgentAddressLine3 = lstrNewValue
                                lblnChanged = True
                            End If

                            lstrNewValue = .AgentAddressLine4
                            If StripInvalidCharOutOfCompany(lstrNewValue) Then
                                .AgentAddressLine4 = lstrNewValue
                                lblnChanged = True
                            End If

                            ' The postcode is trimmed only when leading or trailing spaces make
                            ' its trimmed length differ, so an already trimmed value does not mark
                            ' the row as changed.
                            If Not Len(Trim(.AgentPostCode)) = Len(.AgentPostCode) Then
                                lblnChanged = True
                                .AgentPostCode = Trim(.AgentPostCode)
                            End If

                            ' Each pass keeps the text up to and including the first of two
                            ' adjacent spaces and drops the second. Example 'AB1  2CD' (8 chars):
                            ' the pair starts at 4, Mid gives 'AB1 ' and Right takes 8 - 5 = 3
                            ' chars, '2CD', giving 'AB1 2CD'. Three spaces in a row need two
                            ' passes.
                            While InStr(.AgentPostCode, "  ") <> 0 'remove double spaces from postcode
                                lblnChanged = True
                                lintPos2 = InStr(.AgentPostCode, "  ")
                                .AgentPostCode = Mid(.AgentPostCode, 1, lintPos2) & Right(.AgentPostCode, Len(.AgentPostCode) - (lintPos2 + 1))
                            End While

                            ' CheckPostcode runs on the collapsed postcode. The resulting row
                            ' reuses the blank employee already held in lobjEmployeeTemp.
                            If Not CheckPostcode(.AgentPostCode) Then
                                DisplayValidationMessage("")
                                llngValidationCount += 1
                                InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Invalid UK Agent postcode. Non UK postcodes should be entered into address line 4.")
                                lblnFound = False
                            End If

                            If Len(.AgentAddressLine1) > 35 Then
                                lstrCompanyAddress = "Agent Address Line 1"
                            End If
                            If Len(.AgentAddressLine2) > 35 Then
                                If Len(lstrCompanyAddress) > 0 Then
                                    lstrCompanyAddress = lstrCompanyAddress & " and Agent Address Line 2"
                                Else
                                    lstrCompanyAddress = "Agent Address Line 2"
                                End If
                            End If
                            If Len(.AgentAddressLine3) > 35 Then
                                If Len(lstrCompanyAddress) > 0 Then
                                    lstrCompanyAddress = lstrCompanyAddress & " and Agent Address Line 3"
                                Else
                                    lstrCompanyAddress = "Agent Address Line 3"
                                End If
                            End If
                            If Len(.AgentAddressLine4) > 35 Then
                                If Len(lstrCompanyAddress) > 0 Then
                                    lstrCompanyAddress = lstrCompanyAddress & " and Agent Address Line 4"
                                Else
                                    lstrCompanyAddress = "Agent Address Line 4"
                                End If
                            End If
                            If Len(lstrCompanyAddress) > 0 Then
                                llngValidationCount = llngValidationCount + 1
                                lobjEmployeeTemp = New VELRERIX.clsEmployee
                                InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, lstrCompanyAddress & " Exceed 35 characters in length.")
                                lstrCompanyAddress = ""
                                lblnFound = False
                            End If

                            ' Backticks become apostrophes and pipes are removed on each agent
                            ' line. These run after the 35-character test, so the length measured
                            ' is the length before the swaps.
                            If InStr(.AgentAddressLine1, "`") > 0 Then
                                .AgentAddressLine1 = Replace(.AgentAddressLine1, "`", "'")
                                lblnChanged = True
                            End If
                            If InStr(.AgentAddressLine1, "|") > 0 Then
                                .AgentAddressLine1 = Replace(.AgentAddressLine1, "|", "")
                                lblnChanged = True
                            End If

                            If InStr(.AgentAddressLine2, "`") > 0 Then
                                .AgentAddressLine2 = Replace(.AgentAddressLine2, "`", "'")
                                lblnChanged = True
                            End If
                            If InStr(.AgentAddressLine2, "|") > 0 Then
                                .AgentAddressLine2 = Replace(.AgentAddressLine2, "|", "")
                                lblnChanged = True
                            End If


                            If InStr(.AgentAddressLine3, "`") > 0 Then
                                .AgentAddressLine3 = Replace(.AgentAddressLine3, "`", "'")
                                lblnChanged = True
                            End If
                            If InStr(.AgentAddressLine3, "|") > 0 Then
                                .AgentAddressLine3 = Replace(.AgentAddressLine3, "|", "")
                                lblnChanged = True
                            End If

                            If InStr(.AgentAddressLine4, "`") > 0 Then
                                .AgentAddressLine4 = Replace(.AgentAddressLine4, "`", "'")
                                lblnChanged = True
                            End If
                            If InStr(.AgentAddressLine4, "|") > 0 Then
                                .AgentAddressLine4 = Replace(.AgentAddressLine4, "|", "")
                                lblnChanged = True
                            End If

                            ' One FBIRegistration save covers every tidy made above for this
                            ' registration.
                            If lblnChanged Then
                                lblnFound = gobjVELRERIX.TorteTecUpdateEntity("FBIRegistration", lobjFBIRegistration)
                                lblnChanged = False
                            End If
                            lobjContacts = New VELRERIX.clsContacts
                            ' Loads the agent contact through FKContact; all agent contact checks
                            ' and tidies run only when that select succeeds.
                            If gobjVELRERIX.TorteTecSelectEntity("Contact", .FKContact, lobjContacts) Then
                                ' These pairing checks run before the forename is stripped, so
                                ' they see the forename as stored.
                                If Len(lobjContacts(1).Surname) > 0 And Len(lobjContacts(1).Forename) = 0 Then
                                    llngValidationCount += 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Forename must be entered if there is an Agent Surname")
                                    lblnFound = False
                                End If
                                If Len(lobjContacts(1).Forename) > 0 And Len(lobjContacts(1).Surname) = 0 Then
                                    llngValidationCount += 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Surname must be entered if there is an Agent Forename")
                                    lblnFound = False
                                End If
                                ' Removes commas, full stops, underscores, brackets, slashes,
                                ' digits, '*' and '?' from the forename, one character kind per
                                ' call. A True result is taken to mean the character was present,
                                ' with the cleaned text left in lstrNewStirngValue. The surname is
                                ' checked but not stripped.
                                If StripCharOutOfString(",", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString(".", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If

                                If StripCharOutOfString(".", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString("_", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString("(", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString(")", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString("\", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString("/", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                ' Digits are removed by passing CStr of the loop counter 0 to 9,
                                ' so 'Jo3hn' becomes 'John' when the counter reaches 3.
                                For llngIntCount = 0 To 9
                                    If StripCharOutOfString(CStr(llngIntCount), lobjContacts(1).Forename, lstrNewStirngValue) Then
                                        lobjContacts(1).Forename = lstrNewStirngValue
                                        blnStringsBeenTidied = True
                                    End If
                                Next

                                If StripCharOutOfString("*", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If
                                If StripCharOutOfString("?", lobjContacts(1).Forename, lstrNewStirngValue) Then
                                    lobjContacts(1).Forename = lstrNewStirngValue
                                    blnStringsBeenTidied = True
                                End If

                                ' ValidateName is given the permitted set of upper-case letters
                                ' plus apostrophe and hyphen. For the surname, the 35-character
                                ' wording is chosen only inside the failure branch, so length just
                                ' picks the message once ValidateName has already rejected the
                                ' name.
                                If Not gobjVELRERIX.ValidateName(lobjContacts(1).Forename, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                    llngValidationCount += 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Forename contains an invalid character")
                                    lblnFound = False
                                End If
                                If Not gobjVELRERIX.ValidateName(lobjContacts(1).Surname, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                    llngValidationCount = llngValidationCount + 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    If Len(lobjContacts(1).Surname) > 35 Then
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Surname is longer than 35 characters")
                                    Else
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Surname contains an invalid character")
                                    End If
                                    lblnFound = False
                                End If

                                If InStr(lobjContacts(1).Surname, "`") > 0 Then
                                    lobjContacts(1).Surname = Replace(lobjContacts(1).Surname, "`", "'")
                                    blnStringsBeenTidied = True
                                End If


                                ' Scans the surname one character at a time and stops at the first
                                ' digit, so 'Sm1th2' gives one row, not two.
                                If Len(lobjContacts(1).Surname) > 0 Then
                                    For llngIntCount = 1 To Len(lobjContacts(1).Surname)
                                        lstrNewStirngValue = Mid(lobjContacts(1).Surname, llngIntCount, 1)
                                        If IsNumericNet(lstrNewStirngValue) Then
                                            llngValidationCount = llngValidationCount + 1
                                            'Insert a Validation row
                                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent Surname must not contain numbers.")
                                            lblnFound = False
                                            Exit For
                                        End If
                                    Next llngIntCount
                                End If

                                If InStr(lobjContacts(1).Forename, "`") > 0 Then
                                    lobjContacts(1).Forename = Replace(lobjContacts(1).Forename, "`", "'")
                                    blnStringsBeenTidied = True
                                End If


                                ' One Contact save covers every forename and surname tidy above,
                                ' and the flag is cleared so the principal contact starts without
                                ' a pending save.
                                If blnStringsBeenTidied Then
                                    gobjVELRERIX.TorteTecUpdateEntity("Contact", lobjContacts(1))
                                    blnStringsBeenTidied = False
                                End If

                                If Not ValidateEmailAddress(lobjContacts(1).Email) Then
                                    'Insert a Validation row
                                    llngValidationCount += 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Agent has an invalid email address.")
                                    lblnFound = False
                                End If
                            End If

                        End With
                    Next
                End If

                'Set the company e-nmbers
                lobjEmployeeTemp = New VELRERIX.clsEmployee
                ' The company ECON and suffix are checked with the third argument True, and the
                ' pension SCONs below with False. Each failure adds one company-level row.
                If Not gobjVELRERIX.ValidateECONSCON(lobjCompanys(1).ECON, lobjCompanys(1).ECONSuffix, True) Then
                    llngValidationCount += 1
                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "The ECON number or ECON Suffix is invalid")
                    lblnFound = False
                End If
                lobjPensionFunds = New VELRERIX.clsPensionFunds
                If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(vlngPKCompany, lobjPensionFunds) Then
                    For Each lobjPensionFund In lobjPensionFunds.CollectionObj()

                        ' ECONSCONSelection picks which pair to check: 1 uses SCONCOMP and its
                        ' suffix, 2 uses SCONCOSR and its suffix, and any other value passes two
                        ' empty strings. For those other funds the outcome rests on
                        ' ValidateECONSCON alone. The fund name goes into the message so each
                        ' failing fund gets its own row.
                        If lobjPensionFund.ECONSCONSelection = 1 Then
                            lstrSCON = lobjPensionFund.SCONCOMP
                            lstrSuffix = lobjPensionFund.SCONCOMPSuffix
                        ElseIf lobjPensionFund.ECONSCONSelection = 2 Then
                            lstrSCON = lobjPensionFund.SCONCOSR
                            lstrSuffix = lobjPensionFund.SCONCOSRSuffix
                        Else
                            lstrSCON = ""
                            lstrSuffix = ""
                        End If
                        If Not gobjVELRERIX.ValidateECONSCON(lstrSCON, lstrSuffix, False) Then
                            'Insert a Validation row
                            llngValidationCount += 1
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "The SCON number or SCON Suffix is invalid for pension " & lobjPensionFund.PensionFundName)
                            lblnFound = False
                        End If
                    Next lobjPensionFund
                End If

                With lobjCompanys(1)
                    lblnPostcodeChanged = False
                    ' Unlike the agent postcode, the company postcode is not trimmed here. Only
                    ' the double-space collapse marks it for saving, and CheckPostcode sees the
                    ' collapsed value.
                    While InStr(.Postcode, "  ") <> 0 'remove double spaces from postcode
                        lblnPostcodeChanged = True
                        lintPos2 = InStr(.Postcode, "  ")
                        .Postcode = Mid(.Postcode, 1, lintPos2) & Right(.Postcode, Len(.Postcode) - (lintPos2 + 1))
                    End While
                    If Not CheckPostcode(.Postcode) Then
                        llngValidationCount += 1
                        InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Invalid UK company postcode. Non UK postcodes should be entered into address line 4.")
                        lblnFound = False
                    End If
                    If lblnPostcodeChanged Then
                        gobjVELRERIX.TorteTecUpdateEntity("Company", lobjCompanys(1))
                    End If

                    lobjContacts = New VELRERIX.clsContacts
                    ' Applies the same tidying as for an agent contact, but the email is checked
                    ' first and the pairing checks run after the save, so they see the tidied
                    ' forename. A forename made only of stripped characters, such as '(1)', is
                    ' empty by then and raises the 'Forename must be entered' row when a surname
                    ' exists.
                    If gobjVELRERIX.TorteTecSelectEntity("Contact", CInt(.FKContact), lobjContacts) Then
                        If Not ValidateEmailAddress(lobjContacts(1).Email) Then
                            'Insert a Validation row
                            llngValidationCount += 1
                            lobjEmployeeTemp = New VELRERIX.clsEmployee
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal contact has an invalid email address.")
                            lblnFound = False
                        End If

                        If StripCharOutOfString(",", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString(".", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If

                        If StripCharOutOfString("_", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString("(", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString(")", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString("\", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString("/", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        For llngIntCount = 0 To 9
                            If StripCharOutOfString(CStr(llngIntCount), lobjContacts(1).Forename, lstrNewStirngValue) Then
                                lobjContacts(1).Forename = lstrNewStirngValue
                                blnStringsBeenTidied = True
                            End If
                        Next

                        If StripCharOutOfString("*", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If
                        If StripCharOutOfString("?", lobjContacts(1).Forename, lstrNewStirngValue) Then
                            lobjContacts(1).Forename = lstrNewStirngValue
                            blnStringsBeenTidied = True
                        End If

                        If Not gobjVELRERIX.ValidateName(lobjContacts(1).Forename, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                            llngValidationCount += 1
                            lobjEmployeeTemp = New VELRERIX.clsEmployee
                            'Insert a Validation row
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Forename contains an invalid character")
                        End If
                        If Not gobjVELRERIX.ValidateName(lobjContacts(1).Surname, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                            llngValidationCount += 1
                            lobjEmployeeTemp = New VELRERIX.clsEmployee
                            If Len(lobjContacts(1).Surname) > 35 Then
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Surname is longer than 35 characters")
                            Else
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Surname contains an invalid character")
                            End If
                            lblnFound = False
                        End If

                        If InStr(lobjContacts(1).Surname, "`") > 0 Then
                            lobjContacts(1).Surname = Replace(lobjContacts(1).Surname, "`", "'")
                            blnStringsBeenTidied = True
                        End If


                        ' Stops at the first digit in the surname, giving at most one row per
                        ' contact.
                        If Len(lobjContacts(1).Surname) > 0 Then
                            For llngIntCount = 1 To Len(lobjContacts(1).Surname)
                                lstrNewStirngValue = Mid(lobjContacts(1).Surname, llngIntCount, 1)
                                If IsNumericNet(lstrNewStirngValue) Then
                                    llngValidationCount = llngValidationCount + 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Surname must not contain numbers.")
                                    lblnFound = False
                                    Exit For
                                End If
                            Next llngIntCount
                        End If

                        If InStr(lobjContacts(1).Forename, "`") > 0 Then
                            lobjContacts(1).Forename = Replace(lobjContacts(1).Forename, "`", "'")
                            blnStringsBeenTidied = True
                        End If


                        If blnStringsBeenTidied Then
                            gobjVELRERIX.TorteTecUpdateEntity("Contact", lobjContacts(1))
                            blnStringsBeenTidied = False
                        End If

                        If Len(lobjContacts(1).Surname) > 0 And Len(lobjContacts(1).Forename) = 0 Then
                            llngValidationCount += 1
                            lobjEmployeeTemp = New VELRERIX.clsEmployee
                            'Insert a Validation row
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Forename must be entered if there is a Surname")
                            lblnFound = False
                        End If
                        If Len(lobjContacts(1).Forename) > 0 And Len(lobjContacts(1).Surname) = 0 Then
                            llngValidationCount += 1
                            lobjEmployeeTemp = New VELRERIX.clsEmployee
                            'Insert a Validation row
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Company Principal Contact Surname must be entered if there is a Forename")
                            lblnFound = False
                        End If
                    End If


                    'OK we will just check the locked down fields
                    lobjTaxDistricts = New VELRERIX.clsTaxDistricts

                    ' The tax district is read through the company's FKTaxDistrict. Both
                    ' ValidateTaxRefOfficeNumber and ValidateEmpPayRef return their message
                    ' through lstrNewPayRef, which becomes the validation text as is. Each call
                    ' overwrites what the previous one left there.
                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(lobjCompanys(1).FKTaxDistrict), lobjTaxDistricts) Then
                        If Not gobjVELRERIX.ValidateTaxRefOfficeNumber(lobjTaxDistricts(1).TaxDistrict, lstrNewPayRef) Then
                            llngValidationCount += 1
                            'Insert a Validation row

                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, lstrNewPayRef)
                            lblnFound = False
                        End If
                    End If
                    If Not gobjVELRERIX.ValidateEmpPayRef(.TaxRef, lstrNewPayRef) Then
                        llngValidationCount += 1
                        'Insert a Validation row

                        InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, lstrNewPayRef)
                        lblnFound = False
                    End If
                    ' lobjCompany takes item 1 so StripSpaceOutOfPayRef works on the company that
                    ' was just validated.
                    lobjCompany = lobjCompanys(1)
                    'Pot 3 Validate PAYE Ref
                    StripSpaceOutOfPayRef(lobjCompany)
                End With

                'Going to be necessary to restrict this set of validations to those employees
                If vlngWhereLevel1Field <> modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone Then
                    lobjEmployees = New VELRERIX.clsEmployees
                    gobjVELRERIX.TorteTecSelectEmployeesForLevel(vlngPKCompany, True, lobjEmployees, , , vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value)
                Else
                    If vlngPKEmployee > 0 Then
                        lobjEmployees = New VELRERIX.clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lobjEmployees) Then

                        End If
                    Else
                        lobjEmployees = New VELRERIX.clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, lobjEmployees) Then

                        End If
                    End If

                End If

                ' With no employees selected, the result depends only on the company-level rows
                ' counted above.
                If lobjEmployees.Count > 0 Then
                    If vblnShowProgressBar Then
                        lfrmProgress.prgProgress.Maximum = lobjEmployees.Count + 1
                    End If
                    For Each lobjEmployee In lobjEmployees.CollectionObj

                        ' These totals are zeroed per employee so one employee's per-code sums
                        ' never reach the next employee.
                        lcurUP2LELTotal = 0
                        lcurLELToSecTTotal = 0
                        lcurSecTToPriTTotal = 0
                        lcurPriTToUAPTotal = 0
                        lcurUAPToUELTotal = 0


                        ' Lets the progress form repaint and respond between employees, since the
                        ' whole pass runs on the calling thread.
                        Application.DoEvents()

                        If vblnShowProgressBar Then
                            lfrmProgress.lblInfo.Text = "Validate Employee " & lobjEmployee.Surname & " " & lobjEmployee.Forenames
                        End If
                        ' Only employees with QPayMode set and not flagged Subcontractor are
                        ' validated. Others are skipped entirely and do not move the progress bar,
                        ' so the bar can stop short of its maximum.
                        If lobjEmployee.QPayMode = True And Not lobjEmployee.Subcontractor Then
                            If vblnShowProgressBar Then
                                lfrmProgress.prgProgress.Value = lfrmProgress.prgProgress.Value + 1
                            End If
                            ' For qgFBIP451 the leave date is tried against three years built from
                            ' the first four characters of the tax-year box, say Y: first Y, then
                            ' Y + 1, then Y + 1 - 7 = Y - 6. The two range checks run only if it
                            ' falls in none of those. The code treats 1/1/1800 as no date, as the
                            ' date-of-birth check below also shows.
                            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP451 Then
                                lstrNewValue = Left(frmMDI.cboTaxYear.Text, 4)
                                If Not IsDateWithinTaxYear(lstrNewValue, lobjEmployee.LeaveDate) Then
                                    lstrNewValue = CStr(CInt(lstrNewValue) + 1)
                                    If Not IsDateWithinTaxYear(lstrNewValue, lobjEmployee.LeaveDate) Then
                                        lstrNewValue = CStr(CInt(lstrNewValue) - 7)
                                        If Not IsDateWithinTaxYear(lstrNewValue, lobjEmployee.LeaveDate) Then
                                            'Check that leave date is not more than 6 years ago - if so then delete them this results in a DELETE F/S.
                                            'BR-EMP-28-4
                                            'BR-EMP-28-6
                                            '* Return type = DELETE F/S
                                            If Year(lobjEmployee.LeaveDate) < CDbl(lstrNewValue) And Not lobjEmployee.LeaveDate = #1/1/1800# Then
                                                llngValidationCount += 1
                                                'Insert a Validation row
                                                InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " - leave date is more than 6 years ago.")
                                                lblnFound = False
                                            End If

                                            ' BR-EMP-29-4
                                            'BR-EMP-29-5
                                            'BR-EMP-29-6
                                            '* Return type = ERROR
                                            lstrNewValue = Left(frmMDI.cboTaxYear.Text, 4)
                                            ' lstrNewValue was reset to Y, so the upper bound is
                                            ' measured from the selected year: a leave year above
                                            ' Y + 2 is flagged.
                                            If Year(lobjEmployee.LeaveDate) > CInt(lstrNewValue) + 2 Then
                                                llngValidationCount += 1
                                                'Insert a Validation row
                                                InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " - Leaving Date should be earlier than (or equal to) next tax year.")
                                                lblnFound = False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP451 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP453 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46Expat Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46 Then
                                If Len(lobjEmployee.Address2) = 0 And Len(lobjEmployee.Address3) = 0 And Len(lobjEmployee.Address4) = 0 Then
                                    llngValidationCount = llngValidationCount + 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee address must have at least 2 Lines.")
                                End If
                            End If
                            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP451 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP453 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIWNU Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46Expat Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46 Then
                                ' 1/1/1800 stands for an unset date of birth, so for these types
                                ' an employee still holding it is flagged.
                                If lobjEmployee.DOB = #1/1/1800# Then
                                    llngValidationCount = llngValidationCount + 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee must have a date of birth.")
                                End If
                            End If

                            ' Tax code validations
                            If Left(lobjEmployee.CurTaxCode, 1) = "0" And Not lobjEmployee.CurTaxCode = "0T" Then
                                ' Leading zeros are dropped one at a time until the code no longer
                                ' starts with '0' or is exactly 0T: '0012L' becomes '12L' and
                                ' '00T' stops at '0T'. This branch only strips, so none of the
                                ' ElseIf checks run for that employee. The change is saved with
                                ' the forename tidy below.
                                While Left(lobjEmployee.CurTaxCode, 1) = "0" And Not UCase(lobjEmployee.CurTaxCode) = "0T"
                                    lobjEmployee.CurTaxCode = Right(lobjEmployee.CurTaxCode, Len(lobjEmployee.CurTaxCode) - 1)
                                    lblnEmployeeChanged = True
                                End While
                            ElseIf InStr(lobjEmployee.CurTaxCode, "K") > 0 Then
                                ' A K code must start with K, have only digits after it and not
                                ' start with K0. 'K475' passes, '1K' fails on position, 'KX1'
                                ' fails the digit test and 'K0475' fails the last test. Because
                                ' the K branch comes before the D branch, a code holding both
                                ' letters is judged here.
                                lintPos3 = InStr(lobjEmployee.CurTaxCode, "K")
                                If lintPos3 > 1 Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                    lblnFound = False
                                Else
                                    If Not IsNumericNet(Right(lobjEmployee.CurTaxCode, Len(lobjEmployee.CurTaxCode) - 1)) Then
                                        llngValidationCount = llngValidationCount + 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                        lblnFound = False
                                    ElseIf Left(lobjEmployee.CurTaxCode, 2) = "K0" Then
                                        llngValidationCount = llngValidationCount + 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                        lblnFound = False
                                    End If
                                End If
                            ElseIf InStr(lobjEmployee.CurTaxCode, "D") > 0 Then
                                ' Any code containing D must be exactly D0 or D1, compared in
                                ' upper case, so 'd1' passes and 'D2' fails.
                                If Not UCase(lobjEmployee.CurTaxCode) = "D0" And Not UCase(lobjEmployee.CurTaxCode) = "D1" Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                    lblnFound = False

                                End If
                            ElseIf InStr(lobjEmployee.CurTaxCode, "BR") > 0 Then
                                ' Any code containing BR must be exactly 'BR' with a
                                ' case-sensitive compare, so 'SBR' fails.
                                If Not lobjEmployee.CurTaxCode = "BR" Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                    lblnFound = False
                                End If
                            ElseIf InStr(lobjEmployee.CurTaxCode, "NT") > 0 Then
                                ' Any code containing NT must be exactly 'NT'.
                                If Not lobjEmployee.CurTaxCode = "NT" Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                    lblnFound = False
                                End If
                            ElseIf Right(lobjEmployee.CurTaxCode, 1) = "T" Then
                                ' Codes ending in T, other than 0T and those starting with CT,
                                ' must be all digits before the T: '1250T' passes and 'ABT' fails.
                                ' Codes that match none of these branches, such as '1250L', get no
                                ' tax-code check.
                                If Not lobjEmployee.CurTaxCode = "NT" And Not lobjEmployee.CurTaxCode = "0T" And Not Left(lobjEmployee.CurTaxCode, 2) = "CT" Then
                                    If Not IsNumericNet(Left(lobjEmployee.CurTaxCode, Len(lobjEmployee.CurTaxCode) - 1)) Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " Invalid tax code of " & lobjEmployee.CurTaxCode)
                                        lblnFound = False
                                    End If

                                End If
                            End If
                            lobjLUNICodes = New VELRERIX.clsLUNICodes
                            If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(lobjEmployee.FKLUNICode), lobjLUNICodes) Then
                                'X is validated outside the loop so no need to do so here.
                                If InStr("DEFGLS", Left(lobjLUNICodes(1).NICode, 1)) > 0 And Len(lobjCompanys(1).ECON) = 0 Then
                                    llngValidationCount = llngValidationCount + 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " - ECON Number is blank and NI Code Letter is " & Left(lobjLUNICodes(1).NICode, 1))
                                    lblnFound = False
                                End If


                                ' For letters F, G and S, each of the employee's pension funds
                                ' must load and have a SCONCOMP. A fund that fails to load and a
                                ' fund without a SCONCOMP each raise their own row, with no limit
                                ' on rows per employee.
                                If InStr("FGS", Left(lobjLUNICodes(1).NICode, 1)) > 0 Then
                                    lobjEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
                                    If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(CInt(lobjEmployee.PKEmployee), lobjEmployeePensionFunds) Then
                                        For Each lobjEmployeePensionFund In lobjEmployeePensionFunds.CollectionObj
                                            lobjPensionFunds = New VELRERIX.clsPensionFunds
                                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(lobjEmployeePensionFund.FKPensionFund), lobjPensionFunds) Then
                                                If Len(lobjPensionFunds(1).SCONCOMP) = 0 Then
                                                    llngValidationCount = llngValidationCount + 1
                                                    'Insert a Validation row
                                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & "- Pension fund must have an SCON number when NI Letter code is " & Left(lobjLUNICodes(1).NICode, 1))
                                                    lblnFound = False
                                                End If
                                            Else
                                                llngValidationCount = llngValidationCount + 1
                                                'Insert a Validation row
                                                InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & "- Pension fund must exist when NI Letter code is " & Left(lobjLUNICodes(1).NICode, 1))
                                                lblnFound = False
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            ' forename and surname validations
                            If Len(lobjEmployee.Surname) = 0 Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee Surname must be entered.")
                                lblnFound = False
                            End If
                            If Len(lobjEmployee.Surname) > 0 Then
                                ' Stops at the first digit, so a surname holds at most one digit
                                ' row.
                                For llngIntCount = 1 To Len(lobjEmployee.Surname)
                                    lstrNewStirngValue = Mid(lobjEmployee.Surname, llngIntCount, 1)
                                    If IsNumericNet(lstrNewStirngValue) Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee Surname must not contain numbers.")
                                        lblnFound = False
                                        Exit For
                                    End If
                                Next llngIntCount
                            End If

                            If Len(lobjEmployee.Forenames) = 0 Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee Forename must be entered.")
                                lblnFound = False

                            End If

                            ' Same forename stripping as for contacts. Each change sets
                            ' lblnEmployeeChanged, which also carries any leading-zero tax-code
                            ' change from above into the one save below.
                            If StripCharOutOfString(",", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString(".", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If

                            If StripCharOutOfString("_", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString("(", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString(")", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString("\", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString("/", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            For llngIntCount = 0 To 9
                                If StripCharOutOfString(CStr(llngIntCount), lobjEmployee.Forenames, lstrNewStirngValue) Then
                                    lobjEmployee.Forenames = lstrNewStirngValue
                                    lblnEmployeeChanged = True
                                End If
                            Next

                            If StripCharOutOfString("*", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If
                            If StripCharOutOfString("?", lobjEmployee.Forenames, lstrNewStirngValue) Then
                                lobjEmployee.Forenames = lstrNewStirngValue
                                lblnEmployeeChanged = True
                            End If

                            If InStr(lobjEmployee.Surname, "`") > 0 Then
                                lobjEmployee.Surname = Replace(lobjEmployee.Surname, "`", "'")
                                lblnEmployeeChanged = True
                            End If
                            If InStr(lobjEmployee.Forenames, "`") > 0 Then
                                lobjEmployee.Forenames = Replace(lobjEmployee.Forenames, "`", "'")
                                lblnEmployeeChanged = True
                            End If

                            If lblnEmployeeChanged Then

                                ' A row already marked Sent is moved to SendAndUpdate before
                                ' saving; rows in any other portal status keep it.
                                If lobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                    lobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                End If


                                gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee)
                                lblnEmployeeChanged = False
                            End If

                            ' These checks run after the save, so ValidateName sees the tidied
                            ' forename and the swapped backticks.
                            If Not gobjVELRERIX.ValidateName(lobjEmployee.Forenames, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Forename contains an invalid character")
                                lblnFound = False
                            End If
                            If Not gobjVELRERIX.ValidateName(lobjEmployee.Surname, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                llngValidationCount += 1

                                If Len(lobjEmployee.Surname) > 35 Then
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Surname is longer than 35 characters")
                                Else
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Surname contains an invalid character")
                                End If
                                lblnFound = False

                                ' The forename/surname pairing checks sit inside the surname
                                ' failure branch, so they run only when ValidateName rejected the
                                ' surname. Their rows use a blank employee rather than
                                ' lobjEmployee.
                                If Len(lobjEmployee.Surname) > 0 And Len(lobjEmployee.Forenames) = 0 Then
                                    llngValidationCount = llngValidationCount + 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Employee Forename must be entered if there is a Surname")
                                    lblnFound = False
                                End If
                                If Len(lobjEmployee.Forenames) > 0 And Len(lobjEmployee.Surname) = 0 Then

                                    llngValidationCount = llngValidationCount + 1
                                    lobjEmployeeTemp = New VELRERIX.clsEmployee
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, "Employee Surname must be entered if there is a Forename")
                                    lblnFound = False
                                End If

                            End If

                            lstrStaffNoReturned = ""
                            ' A False result is taken to mean the staff number needed changing,
                            ' and the returned value replaces it and marks the employee for
                            ' saving.
                            If Not ValidateStaffNumber(lobjEmployee.StaffNo, lstrStaffNoReturned) Then
                                lobjEmployee.StaffNo = lstrStaffNoReturned
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address1, "`") > 0 Then
                                lobjEmployee.Address1 = Replace(lobjEmployee.Address1, "`", "'")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address1, "#") > 0 Then
                                lobjEmployee.Address1 = Replace(lobjEmployee.Address1, "#", "")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address1, "|") > 0 Then
                                lobjEmployee.Address1 = Replace(lobjEmployee.Address1, "|", "")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address2, "`") > 0 Then
                                lobjEmployee.Address2 = Replace(lobjEmployee.Address2, "`", "'")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address2, "|") > 0 Then
                                lobjEmployee.Address2 = Replace(lobjEmployee.Address2, "|", "")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address3, "`") > 0 Then
                                lobjEmployee.Address3 = Replace(lobjEmployee.Address3, "`", "'")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address3, "|") > 0 Then
                                lobjEmployee.Address3 = Replace(lobjEmployee.Address3, "|", "")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address4, "`") > 0 Then
                                lobjEmployee.Address4 = Replace(lobjEmployee.Address4, "`", "'")
                                lblnChanged = True
                            End If

                            If InStr(lobjEmployee.Address4, "|") > 0 Then
                                lobjEmployee.Address4 = Replace(lobjEmployee.Address4, "|", "")
                                lblnChanged = True
                            End If


                            ' The address block runs only when at least one line or the postcode
                            ' is non-blank after trimming. An employee with no address and no
                            ' postcode therefore gets none of these checks, including the postcode
                            ' check.
                            If Not Trim(lobjEmployee.Address1) & Trim(lobjEmployee.Address2) & Trim(lobjEmployee.Address3) & Trim(lobjEmployee.Address4) & Trim(lobjEmployee.Postcode) = "" Then
                                If Trim(lobjEmployee.Address1) = "" Then
                                    llngValidationCount += 1
                                    If Not Trim(lobjEmployee.Postcode) = "" Then
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee address Line 1 must be entered if there is a Postcode")
                                    Else
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee address Line 1 must be entered if there is an Address")
                                    End If
                                    lblnFound = False
                                End If
                                ' The same join-and-report approach as for agent lines: one row
                                ' for all over-long lines, and the shared buffer is emptied
                                ' afterwards.
                                If Len(lobjEmployee.Address1) > 35 Then
                                    lstrCompanyAddress = "Employee Address Line 1"
                                End If
                                If Len(lobjEmployee.Address2) > 35 Then
                                    If Len(lstrCompanyAddress) > 0 Then
                                        lstrCompanyAddress = lstrCompanyAddress & " and Employee Address Line 2"
                                    Else
                                        lstrCompanyAddress = "Employee Address Line 2"
                                    End If
                                End If
                                If Len(lobjEmployee.Address3) > 35 Then
                                    If Len(lstrCompanyAddress) > 0 Then
                                        lstrCompanyAddress = lstrCompanyAddress & " and Employee Address Line 3"
                                    Else
                                        lstrCompanyAddress = "Employee Address Line 3"
                                    End If
                                End If
                                If Len(lobjEmployee.Address4) > 35 Then
                                    If Len(lstrCompanyAddress) > 0 Then
                                        lstrCompanyAddress = lstrCompanyAddress & " and Employee Address Line 4"
                                    Else
                                        lstrCompanyAddress = "Employee Address Line 4"
                                    End If
                                End If
                                If Len(lstrCompanyAddress) > 0 Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lstrCompanyAddress & " Exceed 35 characters in length.")
                                    lstrCompanyAddress = ""
                                    lblnFound = False
                                End If
                                If Not gobjVELRERIX.ValidateAddress(lobjEmployee.Address1, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?") Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Address line 1 contains an invalid character")
                                    lblnFound = False
                                End If
                                If Not gobjVELRERIX.ValidateAddress(lobjEmployee.Address2, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?") Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Address line 2 contains an invalid character")
                                    lblnFound = False
                                End If
                                If Not gobjVELRERIX.ValidateAddress(lobjEmployee.Address3, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?") Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Address line 3 contains an invalid character")
                                    lblnFound = False
                                End If
                                If Not gobjVELRERIX.ValidateAddress(lobjEmployee.Address4, "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?") Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Address line 4 contains an invalid character")
                                    lblnFound = False
                                End If

                                ' Double spaces are collapsed before CheckPostcode, as for agent
                                ' and company postcodes, and the change is saved with the address
                                ' fixes.
                                While InStr(lobjEmployee.Postcode, "  ") <> 0 'remove double spaces from postcode
                                    lblnChanged = True
                                    lintPos2 = InStr(lobjEmployee.Postcode, "  ")
                                    lobjEmployee.Postcode = Mid(lobjEmployee.Postcode, 1, lintPos2) & Right(lobjEmployee.Postcode, Len(lobjEmployee.Postcode) - (lintPos2 + 1))
                                End While

                                If Not CheckPostcode(lobjEmployee.Postcode) Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Invalid UK employee postcode. Non UK postcodes should be entered into address line 4.")
                                    lblnFound = False
                                End If
                            End If
                            ' One Employee save gathers the staff number, address and postcode
                            ' changes, separate from the name save above.
                            If lblnChanged Then
                                lblnFound = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee)
                                lblnChanged = False
                            End If
                            If lobjEmployee.NINumber <> "" Then
                                ' Blank NI numbers are skipped. An invalid number exactly 8
                                ' characters long gets the more specific last-character message,
                                ' and any other invalid length gets the general one.
                                If Not IsValidNINumber(lobjEmployee.NINumber) Then
                                    If Len(lobjEmployee.NINumber) = 8 Then
                                        llngValidationCount = llngValidationCount + 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Last character on NI Number must be a space or a valid character not blank.")
                                        lblnFound = False
                                    Else
                                        llngValidationCount = llngValidationCount + 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Invalid NI Number")
                                        lblnFound = False
                                    End If
                                End If
                            End If
                            If lobjEmployee.DOB > Now Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Date of birth is in the future.")
                                lblnFound = False
                            End If

                            ' Now plus 30 is computed in OA dates, where one unit is one day. The
                            ' test is strict and includes the time of day: with Now at 10:00, a
                            ' join date 30 days ahead at midnight passes and one 31 days ahead is
                            ' flagged.
                            If lobjEmployee.JoinDate > DateTime.FromOADate(Now.ToOADate + 30) Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Join date is over 1 month in the future.")
                                lblnFound = False
                            End If

                            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP451 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP453 Then
                                ' The leave-date limit applies only to qgFBIP451 and qgFBIP453.
                                If lobjEmployee.LeaveDate > DateTime.FromOADate(Now.ToOADate + 30) Then
                                    llngValidationCount += 1
                                    'Insert a Validation row
                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "Leaving date is over 1 month in the future.")
                                    lblnFound = False
                                End If
                            End If

                            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP453 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46 Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP46Expat Then
                                lobjPreviousEmployments = New VELRERIX.clsPreviousEmployments

                                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(lobjEmployee.PKEmployee), lobjPreviousEmployments) Then
                                    ' Only the first PreviousEmployment row returned is checked,
                                    ' and here a date exactly equal to now plus 30 days is already
                                    ' flagged because the compare is >=.
                                    If lobjPreviousEmployments(1).DateLeft >= DateTime.FromOADate(Now.ToOADate + 30) Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Leaving date in Previous Employment is over 1 month in the future.")
                                        lblnFound = True
                                    End If

                                End If
                            End If

                            lobjPays = New VELRERIX.clsPays
                            lobjPayNITins = New VELRERIX.clsPayNIs
                            ' The select result is not tested before the loop. lobjPayNITins is
                            ' made new just above, so per-code totals never carry over from the
                            ' previous employee.
                            lblnFound = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(lobjEmployee.PKEmployee), lobjPays)
                            lcurTotalNi = 0
                            lcurLELToPT = 0
                            lcurLELToET = 0
                            lcurETToUAP = 0
                            lcurTotalNiEer = 0
                            lcurNIEarnings = 0
                            lcurTotalTaxPay = 0
                            lcurTotalTax = 0
                            lcurSuperComp = 0
                            lcurUAPToUELCumulative = 0
                            lcurUpto2LELCumulative = 0

                            For Each lobjPay In lobjPays.CollectionObj

                                ' Pays with PayStatus 4 are left out of the tax totals, the NI
                                ' checks and the per-code sums.
                                If Not lobjPay.PayStatus = 4 Then

                                    lcurTotalTaxPay = lcurTotalTaxPay + lobjPay.TaxGrs
                                    lcurTotalTax = lcurTotalTax + lobjPay.Tax


                                    lobjPayNIs = New VELRERIX.clsPayNIs
                                    ' A counted pay with no PayNI rows adds one row naming its
                                    ' PayWM.
                                    If Not gobjVELRERIX.TorteTecSelectPayNIs(CInt(lobjPay.PKPay), lobjPayNIs) Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "There is no Pay NI Record for Period  " & lobjPay.PayWM)
                                        lblnFound = False
                                    End If
                                    For Each lobjPayNI In lobjPayNIs.CollectionObj
                                        ' Negative NIEarnings are flagged only when the pay has
                                        ' exactly one PayNI row. For a director the jump to B
                                        ' skips the row, but the amounts below are still added.
                                        If lobjPayNIs.Count = 1 Then
                                            If lobjPayNI.NIEarnings < 0 Then
                                                If lobjEmployee.Director Then
                                                    GoTo B
                                                End If
                                                llngValidationCount += 1
                                                'Insert a Validation row
                                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "NI Earnings are negative for period " & lobjPay.PayWM)
                                                lblnFound = False

                                            End If
                                        End If
B:
                                        ' Each sum goes through FormatString with
                                        ' mstr_CURRENCY_FORMAT after every addition rather than
                                        ' once at the end.
                                        lcurTotalNi = FormatString(lcurTotalNi + lobjPayNI.UP2LELEarn, mstr_CURRENCY_FORMAT)
                                        lcurLELToPT = FormatString(lcurLELToPT + lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                        lcurLELToET = FormatString(lcurLELToET + lobjPayNI.ET2UAP, mstr_CURRENCY_FORMAT)
                                        lcurETToUAP = FormatString(lcurETToUAP + lobjPayNI.UAP2UEL, mstr_CURRENCY_FORMAT)
                                        lcurTotalNiEer = FormatString(lcurTotalNiEer + lobjPayNI.NIEE, mstr_CURRENCY_FORMAT)
                                        lcurNIEarnings = FormatString(lcurNIEarnings + lobjPayNI.NIER, mstr_CURRENCY_FORMAT)
                                        lcurSuperComp = FormatString(lcurSuperComp + lobjPayNI.LELToSecTEarn, mstr_CURRENCY_FORMAT)

                                        lcurUAPToUELCumulative = FormatString(lcurSuperComp + lobjPayNI.SecTToPriTEarn, mstr_CURRENCY_FORMAT)
                                        lcurUpto2LELCumulative = FormatString(lcurSuperComp + lobjPayNI.PriTToUAPEarn, mstr_CURRENCY_FORMAT)


                                        lobjLUNICodeTemp = New VELRERIX.clsLUNICodes
                                        If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(lobjPayNI.FKLUNICode), lobjLUNICodeTemp) Then
                                            ' Two consecutive PayNI rows in one pay with the same
                                            ' code letter raise a row. With letters A, A the
                                            ' second row is flagged; with A, B, A none are.
                                            If lstrHoldingStrip = Left(lobjLUNICodeTemp(1).NICode, 1) Then
                                                llngValidationCount += 1
                                                'Insert a Validation row
                                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "Employee has NI code Letter " & lstrHoldingStrip & " more than once in table PayNI " & lobjPay.PayWM)
                                                lblnFound = False
                                            End If

                                            ' Builds one per-code entry per FKLUNICode over all
                                            ' counted pays. Example: code 1 with UP2LELEarn 100,
                                            ' then code 1 with 50, then code 2 with 30 leaves two
                                            ' entries, {1: 150} and {2: 30}.
                                            If lobjPayNITins.Count = 0 Then
                                                lobjPayNITins.Add("")
                                                lobjPayNITins(1).UP2LELEarn = FormatString(lobjPayNI.UP2LELEarn, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).LEL2ETEarn = FormatString(lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).LEL2ETEarn = FormatString(lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).ET2UAP = FormatString(lobjPayNI.ET2UAP, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).UAP2UEL = FormatString(lobjPayNI.UAP2UEL, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).NIEE = FormatString(lobjPayNI.NIEE, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).NIER = FormatString(lobjPayNI.NIER, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).FKLUNICode = lobjPayNI.FKLUNICode
                                                lobjPayNITins(1).LELToSecTEarn = FormatString(lobjPayNI.LELToSecTEarn, mstr_CURRENCY_FORMAT)

                                                lobjPayNITins(1).SecTToPriTEarn = FormatString(lobjPayNI.SecTToPriTEarn, mstr_CURRENCY_FORMAT)
                                                lobjPayNITins(1).PriTToUAPEarn = FormatString(lobjPayNI.PriTToUAPEarn, mstr_CURRENCY_FORMAT)
                                            Else
                                                ' lblnFoundNICode starts True and is cleared when an
                                                ' entry with the same FKLUNICode is found. If it is
                                                ' still True after the loop, no entry matched and a
                                                ' new one is appended.
                                                lblnFoundNICode = True
                                                For Each lobjPNITemp In lobjPayNITins.CollectionObj
                                                    If lobjPNITemp.FKLUNICode = lobjPayNI.FKLUNICode Then
                                                        lobjPNITemp.UP2LELEarn = FormatString(lobjPNITemp.UP2LELEarn + lobjPayNI.UP2LELEarn, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.LEL2ETEarn = FormatString(lobjPNITemp.LEL2ETEarn + lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.ET2UAP = FormatString(lobjPNITemp.ET2UAP + lobjPayNI.ET2UAP, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.UAP2UEL = FormatString(lobjPNITemp.UAP2UEL + lobjPayNI.UAP2UEL, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.NIEE = FormatString(lobjPNITemp.NIEE + lobjPayNI.NIEE, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.NIER = FormatString(lobjPNITemp.NIER + lobjPayNI.NIER, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.LELToSecTEarn = FormatString(lobjPNITemp.LELToSecTEarn + lobjPayNI.LELToSecTEarn, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.SecTToPriTEarn = FormatString(lobjPNITemp.SecTToPriTEarn + lobjPayNI.SecTToPriTEarn, mstr_CURRENCY_FORMAT)
                                                        lobjPNITemp.PriTToUAPEarn = FormatString(lobjPNITemp.PriTToUAPEarn + lobjPayNI.PriTToUAPEarn, mstr_CURRENCY_FORMAT)

                                                        lblnFoundNICode = False
                                                    End If
                                                Next lobjPNITemp
                                                If lblnFoundNICode Then
                                                    lobjPayNITins.Add("")
                                                    lobjPayNITins(lobjPayNITins.Count).UP2LELEarn = Format(lobjPayNI.UP2LELEarn, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).LEL2ETEarn = Format(lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).LEL2ETEarn = Format(lobjPayNI.LEL2ETEarn, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).ET2UAP = Format(lobjPayNI.ET2UAP, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).UAP2UEL = Format(lobjPayNI.UAP2UEL, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).NIEE = Format(lobjPayNI.NIEE, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).NIER = Format(lobjPayNI.NIER, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).FKLUNICode = lobjPayNI.FKLUNICode
                                                    lobjPayNITins(lobjPayNITins.Count).LELToSecTEarn = Format(lobjPayNI.LELToSecTEarn, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).SecTToPriTEarn = Format(lobjPayNI.SecTToPriTEarn, mstr_CURRENCY_FORMAT)
                                                    lobjPayNITins(lobjPayNITins.Count).PriTToUAPEarn = Format(lobjPayNI.PriTToUAPEarn, mstr_CURRENCY_FORMAT)
                                                End If
                                            End If
                                            ' Stored after the duplicate test so the next row in
                                            ' this pay is compared with this one.
                                            lstrHoldingStrip = Left(lobjLUNICodeTemp(1).NICode, 1)
                                            ' A row whose code letter is X is zeroed and saved
                                            ' when any listed amount is above zero or NIGrs is
                                            ' already zero. The per-code entry above was built
                                            ' before this, so lobjPayNITins keeps the amounts as
                                            ' they were read.
                                            If Left(lobjLUNICodeTemp(1).NICode, 1) = "X" _
                                                And (lobjPayNI.UP2LELEarn > 0 _
                                                Or lobjPayNI.LEL2ETEarn > 0 _
                                                Or lobjPayNI.ET2UAP > 0 _
                                                Or lobjPayNI.UAP2UEL > 0 _
                                                Or lobjPayNI.NIEE > 0 _
                                                Or lobjPayNI.NIER > 0 _
                                                Or lobjPayNI.AboveUELEarn > 0 _
                                                Or lobjPayNI.NITotal > 0 _
                                                Or lobjPayNI.NIEarnings > 0 _
                                                Or lobjPayNI.NIGrs = 0) Then

                                                ' Reset on Database
                                                lobjPayNI.UP2LELEarn = 0
                                                lobjPayNI.LEL2ETEarn = 0
                                                lobjPayNI.ET2UAP = 0
                                                lobjPayNI.UAP2UEL = 0
                                                lobjPayNI.NIEE = 0
                                                lobjPayNI.NIER = 0
                                                lobjPayNI.NITotal = 0
                                                lobjPayNI.NIEarnings = 0
                                                lobjPayNI.NIGrs = 0

                                                lobjPayNI.LELToSecTEarn = 0
                                                lobjPayNI.SecTToPriTEarn = 0
                                                lobjPayNI.PriTToUAPEarn = 0


                                                gobjVELRERIX.TorteTecUpdateEntity("PayNI", lobjPayNI)
                                            End If
                                        End If

                                    Next lobjPayNI
                                    ' Emptied after each counted pay so the duplicate-letter test
                                    ' never spans two pays.
                                    lstrHoldingStrip = ""
                                End If
                            Next

                            ' lcurTotalTaxPay sums TaxGrs over counted pays only, so a negative
                            ' total here comes from those pays alone.
                            If lcurTotalTaxPay < 0 Then
                                llngValidationCount += 1
                                'Insert a Validation row
                                InsertEOYValidation(lobjEmployee, vlngPKCompany, "This employment total pay is negative.")
                                lblnFound = False
                            End If
                            ' Tax over the counted pays is put through the currency format, turned
                            ' back into a Double and added to P45Tax. A negative result whose text
                            ' form uses exponent notation, such as -1E-05, is not reported, so
                            ' only negatives written in plain digits raise a row.
                            lcurTotalTax = CDbl(Format(lcurTotalTax, mstr_CURRENCY_FORMAT)) + lobjEmployee.P45Tax
                            If lcurTotalTax < 0 Then
                                If InStr(CStr(lcurTotalTax), "E") = 0 Then
                                    If lcurTotalTax < 0 Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "Total Tax is Negative.")
                                        lblnFound = False
                                    End If
                                End If
                            End If


                            ' The per-code checks and band totals for this employee run only when
                            ' ReturnBands returns True.
                            If ReturnBands(lcurUAPBand, lcurETBand, lcurLELBand, lcur2LELBand) Then
                                lblnFirstCompany = False
                                lblnSecondCompany = False
                                llngCounter = 0
                                For Each lobjPNITemp In lobjPayNITins.CollectionObj
                                    llngCounter = llngCounter + 1
                                    lblnUpto2 = False
                                    ' Runs for every entry before its code is loaded, so it
                                    ' applies even when the LUNICode select fails.
                                    If lobjPNITemp.UP2LELEarn > 9999 Then
                                        llngValidationCount += 1
                                        'Insert a Validation row
                                        InsertEOYValidation(lobjEmployee, vlngPKCompany, "LEL earnings can not exceed £9999.00 ")
                                        lblnFound = False
                                    End If
                                    lobjLUNICodes = New VELRERIX.clsLUNICodes
                                    If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(lobjPNITemp.FKLUNICode), lobjLUNICodes) Then
                                        ' Letters B, C and X skip both director band checks but
                                        ' still go through the limit checks below.
                                        If InStr("BCX", Left(lobjLUNICodes(1).NICode, 1)) = 0 Then
                                            If lobjPNITemp.ET2UAP > 0 And lobjPNITemp.LELToSecTEarn + lobjPNITemp.SecTToPriTEarn <= 0 Then
                                                ' The error is raised only for a director, only on
                                                ' the last per-code entry, and only while
                                                ' lblnFirstCompany is still False. Any entry that
                                                ' does not meet the ET-to-UAP condition sets
                                                ' lblnFirstCompany True. It is set back to False for
                                                ' each employee before the per-code loop.
                                                If lobjEmployee.Director And llngCounter = lobjPayNITins.Count And Not lblnFirstCompany Then
                                                    lblnUpto2 = True
                                                Else
                                                    lblnUpto2 = False
                                                End If

                                                If lblnUpto2 = True Then
                                                    llngValidationCount += 1
                                                    'Insert a Validation row
                                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " - LEL TO PT must be greater than zero if ET to UAP is greater than zero for NI Code Letter :- " & Left(lobjLUNICodes(1).NICode, 1))
                                                    lblnFound = False
                                                End If
                                            Else
                                                lblnFirstCompany = True
                                            End If

                                            ' Works like the check above, using UAP2UEL and
                                            ' lblnSecondCompany. Example for a director: entries
                                            ' code A (UAP2UEL 0) then code B (UAP2UEL 500,
                                            ' LELToSecT plus SecTToPriT 0). Entry A sets
                                            ' lblnSecondCompany, so B raises nothing. With entry B
                                            ' alone, it raises one row.
                                            lblnUpto2 = False
                                            If lobjPNITemp.UAP2UEL > 0 And lobjPNITemp.LELToSecTEarn + lobjPNITemp.SecTToPriTEarn <= 0 Then
                                                If lobjEmployee.Director And llngCounter = lobjPayNITins.Count And Not lblnSecondCompany Then
                                                    lblnUpto2 = True
                                                Else
                                                    lblnUpto2 = False
                                                End If

                                                If lblnUpto2 = True Then
                                                    llngValidationCount += 1
                                                    'Insert a Validation row
                                                    InsertEOYValidation(lobjEmployee, vlngPKCompany, lobjEmployee.StaffNo & " " & lobjEmployee.Surname & " , " & lobjEmployee.Forenames & " - LEL TO PT must be greater than zero if UAP to UEL is greater than zero for NI Code Letter :- " & Left(lobjLUNICodes(1).NICode, 1))
                                                    lblnFound = False
                                                End If
                                            Else
                                                lblnSecondCompany = True

                                            End If
                                        End If

                                        ' These three limits apply only when the entry's code
                                        ' loads, whatever its letter.
                                        If lobjPNITemp.LEL2ETEarn > 9999 Then
                                            llngValidationCount += 1
                                            'Insert a Validation row
                                            InsertEOYValidation(lobjEmployee, vlngPKCompany, "LEL to ET earnings can not exceed £9999.00 ")
                                            lblnFound = False
                                        End If

                                        If lobjPNITemp.ET2UAP > 99999 Then
                                            llngValidationCount += 1
                                            'Insert a Validation row
                                            InsertEOYValidation(lobjEmployee, vlngPKCompany, "ET to UAP earnings can not exceed £99999.00 ")
                                            lblnFound = False
                                        End If

                                        If lobjPNITemp.UAP2UEL > 99999 Then
                                            llngValidationCount += 1
                                            'Insert a Validation row
                                            InsertEOYValidation(lobjEmployee, vlngPKCompany, "UAP to UEL earnings can not exceed £99999.00 ")
                                            lblnFound = False
                                        End If
                                    End If
                                    ' Added for every entry, whether or not its code loaded or any
                                    ' check failed.
                                    lcurUP2LELTotal += lobjPNITemp.UP2LELEarn
                                    lcurLELToSecTTotal = lcurLELToSecTTotal + lobjPNITemp.LELToSecTEarn
                                    lcurSecTToPriTTotal = lcurSecTToPriTTotal + lobjPNITemp.SecTToPriTEarn
                                    lcurPriTToUAPTotal = lcurPriTToUAPTotal + lobjPNITemp.PriTToUAPEarn
                                    lcurUAPToUELTotal = lcurUAPToUELTotal + lobjPNITemp.UAP2UEL
                                Next lobjPNITemp

                            End If

                        End If

                    Next
                End If

                ' The result rests only on llngValidationCount. In multi-select mode the rows stay
                ' in EOYValidation for the caller and the count is added to rlngValidationCount.
                If vblnMultiSelect Then
                    If llngValidationCount > 0 Then
                        rlngValidationCount += llngValidationCount
                        lblnFound = False
                    Else
                        lblnFound = True
                    End If
                Else
                    If llngValidationCount > 0 Then
                        ' The report runs before the delete below, which removes the company's
                        ' EOYValidation rows. In single mode the rows are cleared even when
                        ' validation passed.
                        RunEOYValidationReport(vlngPKCompany)
                        lblnFound = False
                    Else
                        ' GlobalReport suppresses only the pass message; the result is still True.
                        If Not gObjReportValues.GlobalReport Then
                            DisplayInformationMessage(lobjCompanys(1).CompanyName & " passed EOY Validation")
                        End If
                        lblnFound = True
                    End If
                    gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
                End If

            Else
                ' Developer mode reports a pass without any checks.
                lblnFound = True
            End If

            If vblnShowProgressBar Then
                ' Closed on both paths before the submission-status check, so its messages appear
                ' without the progress form.
                lfrmProgress.Close()
                lfrmProgress = Nothing
            End If

            ' Runs only for qgFBIFullandComplete, only when the result so far is True and only
            ' when the company has an EOYCorreleationID. A status of P just reports and keeps the
            ' result True.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete And lblnFound Then
                If Len(lobjCompanys(1).EOYCorreleationID) > 0 Then
                    If lobjCompanys(1).EOYStatus = "P" Then
                        If vblnMultiSelect Then
                            ' In multi-select mode these status notes are written as rows after
                            ' rlngValidationCount was updated, so they do not add to it.
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, " is in the process of being submitted")
                        Else
                            DisplayInformationMessage(lobjCompanys(1).CompanyName & " is in the process of being submitted.")
                        End If

                    ElseIf lobjCompanys(1).EOYStatus = "S" Then
                        If vblnMultiSelect Then
                            InsertEOYValidation(lobjEmployeeTemp, vlngPKCompany, " has already been submitted")
                        Else
                            DisplayInformationMessage(lobjCompanys(1).CompanyName & " has already been submitted.")
                        End If

                        ' After an already-submitted company, the result becomes True again only
                        ' if some company the user can view passes IsTaxOfficePAYEUnique and is
                        ' not itself at status S. The loop stops at the first such company.
                        lblnFound = False
                        lobjCompanys = New VELRERIX.clsCompanys
                        If ReturnCompaniesUserCanView(lobjCompanys) Then
                            For Each lobjCompany In lobjCompanys.CollectionObj
                                If IsTaxOfficePAYEUnique(CInt(lobjCompany.FKTaxDistrict), lobjCompany.TaxRef) Then
                                    If Not lobjCompany.EOYStatus = "S" Then
                                        lblnFound = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        If Not lblnFound Then
                            If Not vblnMultiSelect Then
                                DisplayInformationMessage("There are no companies to efile.")
                            End If
                        End If
                    End If
                End If
            End If

            ' Set on every normal path, whether or not the checks ran.
            EOYValidationReport = lblnFound

        Catch ex As Exception
            ' Only errors whose source is NORSAVEL, in any case, get the procedure name. Other
            ' sources are passed on unchanged.
            If UCase(Err.Source) = "NORSAVEL" Then
                'add procedure name
                Err.Source = "modReports.EOYValidationReport"
            End If
            ' lfrmProgress is Nothing only if the normal close already ran, so the form is
            ' otherwise disposed before the error leaves.
            If lfrmProgress IsNot Nothing Then
                lfrmProgress.Dispose()
            End If
            ' The error is raised again with Err's number, source and description, so callers
            ' receive it through Err rather than as the caught exception object.
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Try
    End Function


End Module
