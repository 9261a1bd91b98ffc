' Partial form class with helpers that work out pay-period dates from the current company's
' weekly, two-weekly, four-weekly and monthly calendars, check staff numbers and BACS payment
' details, and keep the employee and staff-number combos pointing at the same record. Each date
' helper picks a calendar from the pay frequency string, loads it through gobjVELRERIX for
' gobjGlobalData.CurrentCompany.PKCompany, and reads a start or end date from a matching period.
' The routines share form state such as StartPKEmployee, mobjEmployee, mcolEmployeeDeductions and
' mrstEmployeesForCompanys, plus gobjGlobalData.CurrentEmployee. Every routine except the empty
' Click handler traps errors with On Error GoTo. Most of them relabel an error whose Source is
' "NORSAVEL" and raise it again to the caller, while the combo event handler shows the error to
' the user instead.
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

#Region " Variable declartions "

#End Region

    ''' <summary>
    ''' Returns the day before period 1 of the chosen calendar. For example, if item 1 starts on
    ''' 06/04, the result is 05/04. Any frequency other than the three weekly kinds uses the month
    ''' calendar. If the select call returns False, nothing is assigned and the default Date comes
    ''' back.
    ''' </summary>
    Private Function ReturnDayBeforeFirstPayPeriod(ByVal vstrPayFrequency As String) As Date

        Dim blnErrored As Boolean
        Dim objWeeks As VELRERIX.clsCompanyWeeks
        Dim objTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim objFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim objMonths As VELRERIX.clsCompanyMonths
        On Error GoTo ErrLabel

        ' Upper-casing lets "weekly" and "Weekly" match the same case.
        Select Case UCase(vstrPayFrequency)

            Case "WEEKLY"

                objWeeks = New VELRERIX.clsCompanyWeeks

                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeeks) Then
                    ' The date is built as a formatted string and then converted back to Date on
                    ' assignment, so it carries only the date part in the form
                    ' modGeneric.DateFormat gives.
                    ReturnDayBeforeFirstPayPeriod = FormatString(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, objWeeks(1).WeekStartDate), modGeneric.DateFormat())
                End If

            Case "2-WEEKLY"

                objTwoWeeks = New VELRERIX.clsCompanyTwoWeeks

                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTwoWeeks) Then
                    ReturnDayBeforeFirstPayPeriod = FormatString(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, objTwoWeeks(1).WeekStartDate), modGeneric.DateFormat())
                End If


            Case "4-WEEKLY"

                objFourWeeks = New VELRERIX.clsCompanyFourWeeks

                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objFourWeeks) Then
                    ReturnDayBeforeFirstPayPeriod = FormatString(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, objFourWeeks(1).WeekStartDate), modGeneric.DateFormat())
                End If

            Case Else

                objMonths = New VELRERIX.clsCompanyMonths

                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objMonths) Then
                    ' The month calendar uses MonthStartDate where the week calendars use
                    ' WeekStartDate, but the result is still one day before the first period's
                    ' start.
                    ReturnDayBeforeFirstPayPeriod = FormatString(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, objMonths(1).MonthStartDate), modGeneric.DateFormat())
                End If

        End Select

TidyUpAndExit:
        Exit Function

ErrLabel:
        ' Only errors still tagged with the generic "NORSAVEL" source are renamed to this routine,
        ' so the caller can see where they came from. Errors already tagged deeper down keep their
        ' source. Number and description pass through unchanged.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ReturnDayBeforeFirstPayPeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '  2_16_4_24 [08-Jan-2009] Alter Function to Return Start date of Pay Period
    Private Function ReturnStartOfPayPeriod(ByVal vstrPayFrequency As String, ByVal vlngStartPayWm As Integer) As Date

        ' Finds the period whose number equals vlngStartPayWm and counts back from its end date to
        ' get its first day. No match, or a frequency outside the listed cases, leaves the default
        ' Date.
        Dim blnErrored As Boolean
        Dim objWeeks As VELRERIX.clsCompanyWeeks
        Dim objTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim objFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim objMonths As VELRERIX.clsCompanyMonths
        On Error GoTo ErrLabel

        ' Unlike UCase in the other routines, this is an instance call on the argument, so a
        ' Nothing frequency raises an error into ErrLabel.
        Select Case vstrPayFrequency.ToUpper()

            Case "WEEKLY"

                objWeeks = New VELRERIX.clsCompanyWeeks

                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeeks) Then
                    With objWeeks
                        '' pass the Week End Date and  Subtract the 6 days from it to get Startdate of the Pay period
                        For Each prstCompText As Object In .CollectionObj

                            ' The loop has no Exit For, so if two entries carried the same week
                            ' number, the last one read would win.
                            If prstCompText.WeekNumber = vlngStartPayWm Then
                                ' Counts back 6 days so the period covers seven days inclusive.
                                ' For example, a week ending 12/04 gives 06/04.
                                ReturnStartOfPayPeriod = DateAdd(DateInterval.Day, -6, CDate(prstCompText.WeekEndDate))
                            End If


                        Next
                    End With

                End If

            Case "2-WEEKLY"

                objTwoWeeks = New VELRERIX.clsCompanyTwoWeeks

                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTwoWeeks) Then
                    With objTwoWeeks

                        '' pass the Week End Date and  Subtract the 13 days from it to get Startdate of the Pay period '' 
                        For Each prstCompText As Object In .CollectionObj

                            If prstCompText.WeekNumber = vlngStartPayWm Then
                                ' Counts back 13 days for a 14-day period. For example, an end
                                ' date of 19/04 gives 06/04.
                                ReturnStartOfPayPeriod = FormatString(DateAdd(DateInterval.Day, -13, CDate(prstCompText.WeekEndDate)), modGeneric.DateFormat())
                            End If


                        Next

                    End With


                End If


            Case "4-WEEKLY"

                objFourWeeks = New VELRERIX.clsCompanyFourWeeks

                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objFourWeeks) Then
                    With objFourWeeks
                        '' pass the Week End Date and  Subtract the 27 days from it to get Startdate of the Pay period '' 

                        For Each prstCompText As Object In .CollectionObj

                            If prstCompText.WeekNumber = vlngStartPayWm Then

                                ' Counts back 27 days for a 28-day period. For example, an end
                                ' date of 03/05 gives 06/04.
                                ReturnStartOfPayPeriod = FormatString(DateAdd(DateInterval.Day, -27, CDate(prstCompText.WeekEndDate)), modGeneric.DateFormat())
                            End If


                        Next

                    End With


                End If

            ' Only these four frequencies reach the month calendar here. Any other text leaves the
            ' result at the default Date, unlike the other two date routines, which fall back to
            ' months.
            Case "MONTHLY", "QUARTERLY", "HALF-YEARLY", "ANNUAL"

                objMonths = New VELRERIX.clsCompanyMonths

                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objMonths) Then
                    With objMonths

                        For Each prstCompText As Object In .CollectionObj

                            If prstCompText.MonthNumber = vlngStartPayWm Then

                                ' Steps back one calendar month from the month end. DateAdd clamps
                                ' to the last valid day, so 31/05 gives 30/04 and 30/04 gives
                                ' 30/03.
                                ReturnStartOfPayPeriod = FormatString(DateAdd(DateInterval.Month, -1, CDate(prstCompText.MonthEndDate)), modGeneric.DateFormat())

                            End If


                        Next

                    End With


                End If

        End Select

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ReturnStartOfPayPeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ReturnEffectiveDate(ByVal vstrPayFrequency As String) As Date
        ' 29.5 05/08/09 F11930 Bring back historic pay data
        '' 2_16_4_30 [28/12/2009] Fault 12303 - Re-wrote this code as the selection logic for different pay frequencies must all be different. For instance
        ''  for weekly data, do we or do we not also want the data which would be included in the month if the company accounting+
        ''  period is month.
        Dim lngPayWM As Integer
        ' Set alongside lngPayWM by ReturnLatestPayPeriod but not read again in this method.
        Dim lngPeriod As Integer

        ' Starting from Nothing means an unmatched period returns the default Date rather than a
        ' stale value.
        ReturnEffectiveDate = Nothing

        On Error GoTo ErrLabel

        ' The period number left in lngPayWM by this call picks which period's end date is
        ' returned below.
        Call ReturnLatestPayPeriod(lngPayWM, lngPeriod)

        Select Case UCase(vstrPayFrequency)

            Case "WEEKLY"

                ' A period number of 0 is treated as period 1, so a date can still be found.
                If lngPayWM = 0 Then lngPayWM = 1

                Dim objWeek As New VELRERIX.clsCompanyWeeks

                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeek) Then
                    For Each objCompanyWeek As VELRERIX.clsCompanyWeek In objWeek.CollectionObj
                        If objCompanyWeek.WeekNumber = lngPayWM Then
                            ' Returns the end of the matching week. Exit For keeps the first
                            ' match.
                            ReturnEffectiveDate = FormatString(objCompanyWeek.WeekEndDate, modGeneric.DateFormat())
                            Exit For
                        End If
                    Next
                End If


            Case "2-WEEKLY"

                If lngPayWM = 0 Then lngPayWM = 1

                Dim objWeek As New VELRERIX.clsCompanyTwoWeeks

                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeek) Then
                    For Each objCompanyWeek As VELRERIX.clsCompanyTwoWeek In objWeek.CollectionObj
                        If objCompanyWeek.WeekNumber = lngPayWM Then
                            ReturnEffectiveDate = FormatString(objCompanyWeek.WeekEndDate, modGeneric.DateFormat())
                            Exit For
                        End If
                    Next
                End If

            Case "4-WEEKLY"

                If lngPayWM = 0 Then lngPayWM = 1

                Dim objWeek As New VELRERIX.clsCompanyFourWeeks

                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeek) Then
                    For Each objCompanyWeek As VELRERIX.clsCompanyFourWeek In objWeek.CollectionObj
                        If objCompanyWeek.WeekNumber = lngPayWM Then
                            ReturnEffectiveDate = FormatString(objCompanyWeek.WeekEndDate, modGeneric.DateFormat())
                            Exit For
                        End If
                    Next
                End If

            ' Monthly and any unrecognised frequency land here. The week cases have no upper
            ' bound, so a number past the end of their calendar finds no match.
            Case Else
                If lngPayWM = 0 Then
                    lngPayWM = 1
                ElseIf lngPayWM > 12 Then
                    ' Clamps the month number into 1 to 12. For example, 13 becomes 12 and 0
                    ' becomes 1.
                    lngPayWM = 12
                End If

                Dim objMonth As New VELRERIX.clsCompanyMonths

                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objMonth) Then
                    For Each objCompanyMonth As VELRERIX.clsCompanyMonth In objMonth.CollectionObj
                        If objCompanyMonth.MonthNumber = lngPayWM Then
                            ReturnEffectiveDate = FormatString(objCompanyMonth.MonthEndDate, modGeneric.DateFormat())
                            Exit For
                        End If

                    Next
                End If

        End Select

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ReturnEffectiveDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True when the staff number is already held by an employee other than the one being
    ''' edited (StartPKEmployee) in the given company. Returns False for an empty number, no match,
    ''' or a match on the same employee.
    ''' </summary>
    Private Function DoesStaffNumberExist(ByVal vstrStaffNumber As String, ByVal vlngFKCompany As Integer) As Boolean

        Dim colEmployees As New VELRERIX.clsEmployeesForCompanys
        Dim blnErrored As Boolean
        Dim blnIncludeLeavers As Boolean

        Dim lngPKCompany As Integer

        On Error GoTo ErrLabel


        ' Leavers are searched only when the current company's setting says so. Whether a leaver's
        ' old number blocks reuse follows that setting.
        blnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers
        lngPKCompany = vlngFKCompany
        ' Searches by staff number with an equals comparison. The Boolean this call returns is
        ' overwritten below, so only the filled collection affects the result.
        blnErrored = gobjVELRERIX.TorteTecSelectEmployeesForCompany(lngPKCompany, gobjGlobalData.CurrentUser.QPayMode, colEmployees, 0, _
        VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qsSortEmployeeStaffNumberField, blnIncludeLeavers, VELRERIX.clsQTACBL.TorteTecSearchField.qsSearchStaffNumberField, VELRERIX.clsQTACBL.TorteTecSearchComparison.qsEquals, vstrStaffNumber, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, _
        -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection.qgIncludePayrollAw)

        ' An empty staff number never counts as taken, even if the search returned rows. And
        ' evaluates both sides here, which is harmless because Len does not fail.
        If colEmployees.Count > 0 And Microsoft.VisualBasic.Len(vstrStaffNumber) > 0 Then ' Bug ID 14395

            ' Only the first match is compared. When it is the employee whose record is open, the
            ' number is not a clash.
            If colEmployees.Item(1).PKEmployee = StartPKEmployee Then

                blnErrored = False

            Else
                ' Staff number already exists for another employee
                blnErrored = True

            End If

        Else
            ' No employees exist for the staff number
            blnErrored = False

        End If

TidyUpAndExit:
        ' The result is assigned at the tidy-up label, so the normal path always returns the flag
        ' set above.
        DoesStaffNumberExist = blnErrored

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DoesStaffNumberExist"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True when the employee has an addition/deduction whose definition is flagged
    ''' BACSDeduction and whose payment method is the BACS method. If none does, it falls back to
    ''' scanning the employee's pays.
    ''' </summary>
    Private Function CheckForEmpBacsDeduction() As Boolean
        Dim lngBACSPaymentMethod As Integer
        Dim varBACSDeduction As Boolean
        Dim lstPaymentMethods As New VELRERIX.clsLUPaymentMethods
        ' mark the BACS payment item for AddDedct if there is a BACS allowance for Pay.
        Dim strAddDedBACS As VELRERIX.clsAdditionDeductions
        Dim strPayAddDedBACS As VELRERIX.clsEmployeeAdditionDeduction

        On Error GoTo ErrLabel

        ' The BACS payment method ID is found from the lookup list by its name and is used for
        ' both this check and the fallback.
        Call SelectLUPaymentMethodRecords(lstPaymentMethods)
        Call IdentifyLUPaymentMethodRecord("BACS", lstPaymentMethods, lngBACSPaymentMethod)

        For Each strPayAddDedBACS In mcolEmployeeDeductions.CollectionObj

            ' A new collection is made on each pass, so the definition read is only the one for
            ' this deduction.
            strAddDedBACS = New VELRERIX.clsAdditionDeductions

            ' Loads the AdditionDeduction definition by its key so its BACSDeduction flag can be
            ' read. The payment method comes from the employee's own row.
            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", strPayAddDedBACS.FKAdditionDeduction, strAddDedBACS) Then

                ' Both the definition flag and the employee row's BACS payment method must hold.
                ' The loop keeps going after a match, but the flag is never reset.
                If strAddDedBACS(1).BACSDeduction And (strPayAddDedBACS.FKLUPaymentMethod = lngBACSPaymentMethod) Then
                    varBACSDeduction = True
                End If

            End If
        Next

        If varBACSDeduction = False Then
            ' The pay-level check runs only when no employee-level BACS deduction was found.
            varBACSDeduction = CheckForPayBacsDeduction(lngBACSPaymentMethod)
        End If


TidyUpAndExit:
        CheckForEmpBacsDeduction = varBACSDeduction
        Exit Function


ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.CheckForEmpBacsDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '  2.16.4.25-Start-12-January-2009
    '  Added function to check whether Pay is marked with BACS deduction
    '  to make this Employee active back
    Private Function CheckForPayBacsDeduction(ByVal vlngBACSPaymentMethod As Integer) As Boolean
        ' For gobjGlobalData.CurrentEmployee, scans every pay with status 1 or 2. Returns True if
        ' any addition/deduction on those pays uses the BACS payment method. Unlike the
        ' employee-level check, no BACSDeduction flag is required.
        Dim varBACSDeduction As Boolean
        Dim objPayAddDedcts As VELRERIX.clsPayAdditionDeductions
        Dim objPays As New VELRERIX.clsPays
        Dim objPay As VELRERIX.clsPay
        Dim objPayAddDedct As VELRERIX.clsPayAdditionDeduction

        On Error GoTo ErrLabel

        'Select Pay for employee and check the Pay Addition Deductions of each Pay
        If (gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)) Then

            For Each objPay In objPays.CollectionObj

                'If Pay exists
                If (objPay.PayStatus = 2) Or (objPay.PayStatus = 1) Then

                    ' A new collection per pay keeps one pay's rows from mixing with another's.
                    objPayAddDedcts = New VELRERIX.clsPayAdditionDeductions

                    'Select Pay Addition Deduction for Pay
                    If gobjVELRERIX.TorteTecSelectPayAdditionDeductions(objPay.PKPay, objPayAddDedcts) Then

                        For Each objPayAddDedct In objPayAddDedcts.CollectionObj

                            ' Matching is on payment method ID only. Once True, later rows cannot
                            ' clear it.
                            If objPayAddDedct.FKLUPaymentMethod = vlngBACSPaymentMethod Then
                                varBACSDeduction = True
                            End If

                        Next

                    End If

                End If

            Next

        End If


TidyUpAndExit:
        CheckForPayBacsDeduction = varBACSDeduction
        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.CheckForPayBacsDeduction"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    '  2_16_4_25-End-12-January-2009
    '  Added code to check payment method is Bacs or not
    Private Function ValidatePaymentMethod() As Boolean

        ' Returns True unless BACS is chosen and a bank field fails its check. Other payment
        ' methods skip every check.
        Dim strBankAccountNumber As String
        Dim strBankSortCode As String

        On Error GoTo ErrLabel

        ValidatePaymentMethod = True

        ' Compares the combo text exactly, so only the spelling "BACS" triggers the checks.
        If Me.cboPayMethod.Text = "BACS" Then

            'Bank Sortcode
            strBankSortCode = (Me.cboBankSortCode.Text)
            ' Only the length is checked, and the text is not trimmed. For example, "12-34-56" has
            ' 8 characters and is rejected, while "123456" passes.
            If Not Microsoft.VisualBasic.Len(strBankSortCode) = 6 Then
                Call DisplayValidationMessage("Bank Sort Code must be 6 digits for BACS payment method.")
                ' Switches to tab index 3 before giving focus, so the focused control can be
                ' shown.
                Me.tabEmployee.SelectedIndex = 3
                Me.cboBankSortCode.Focus()
                ValidatePaymentMethod = False
                Exit Function
            End If
            'Bank account number
            strBankAccountNumber = Trim(Me.txtAccountNumber.Text)
            ' The account number is trimmed, then must be 8 characters long and numeric. For
            ' example, " 12345678 " passes and "1234567" fails.
            If Not Microsoft.VisualBasic.Len(strBankAccountNumber) = 8 Or Not IsNumeric(strBankAccountNumber) Then
                Call DisplayValidationMessage("Account Number must be 8 numbers for BACS payment method.")
                Me.tabEmployee.SelectedIndex = 3
                Call Me.txtAccountNumber.Focus()
                Call SelectText(Me.txtAccountNumber, 0)
                ValidatePaymentMethod = False
                Exit Function
            End If

        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidatePaymentMethod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Does nothing. Keeping the combos in step is handled in SelectedIndexChanged.
    ''' </summary>
    Private Sub cboStaffNumber_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.Click

        Exit Sub
    End Sub

    Private Sub cboStaffNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStaffNumber.SelectedIndexChanged

        ' The error handler shows the message rather than raising it, because this event handler
        ' has no calling code to catch an error.
        On Error GoTo ErrLabel

        ' Nothing to synchronise when the staff number selection is cleared
        If cboStaffNumber.SelectedIndex < 0 Then Exit Sub

        '  2_16_4_20-Start-31-July-2008
        With cboStaffNumber
            ' Each staff-number item is a DataItem whose ID identifies the employee. The employee
            ' combo is moved to the item with that same ID, so both combos show one record.
            cboEmployee.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboEmployee, CType(cboStaffNumber.Items.Item(cboStaffNumber.SelectedIndex), DataItem).ID)

        End With
        '  2_16_4_20-End-31-July-2008

TidyUpAndExit:
        Exit Sub

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboStaffNumber_click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ' 20030310 Fault 5792, ensure the combo has the correct record selected
    Public Function RepopulateEmployeeStaffCbo() As Boolean
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmpContact As VELRERIX.clsEmployee

        Dim clsDataItem As DataItem
        Dim counter As Integer
        Dim lngActiveContactPk As Integer


        On Error GoTo ErrLabel

        ' The active key is read before the combos are rebuilt, so the selection can be restored
        ' afterwards.
        lngActiveContactPk = Me.StartPKEmployee


        objEmpContact = mobjEmployee
        ' The loops below scan the combo lists as they stand after this call.
        Call PopulateEmployeeComboFaster()

        With mrstEmployeesForCompanys

            ' Selection is restored only when the employee record set has rows. Otherwise the
            ' combos are left as they are.
            If .RecordCount > 0 Then

                ' search the staff number array for location of the active contact
                If Me.StartPKEmployee = -1 Then
                    ' A key of -1 means no employee is active, so both combos are cleared.
                    cboEmployee.SelectedIndex = -1
                    cboStaffNumber.SelectedIndex = -1
                Else

                    ' set the employee combo to highlight the name
                    For counter = 0 To (cboEmployee.Items.Count - 1)

                        ' The employee combo is searched for an item whose DataItem ID equals the
                        ' active key.
                        clsDataItem = CType(cboEmployee.Items.Item(counter), DataItem)
                        'find the matching primary key for the contact ID
                        If clsDataItem.ID = lngActiveContactPk Then
                            Exit For
                        End If

                    Next counter
                    ' When no item matches, the For loop leaves counter equal to Count. For
                    ' example, with 5 items it ends at 5, which is turned into -1 to clear the
                    ' selection.
                    If counter = cboEmployee.Items.Count Then counter = -1
                    cboEmployee.SelectedIndex = counter

                    ' set the staff number combo to highlight the staff number
                    For counter = 0 To (cboStaffNumber.Items.Count - 1)

                        clsDataItem = CType(cboStaffNumber.Items.Item(counter), DataItem)

                        'find the matching primary key for the contact ID
                        If clsDataItem.ID = lngActiveContactPk Then
                            Exit For
                        End If

                    Next counter
                    If counter = cboStaffNumber.Items.Count Then counter = -1
                    cboStaffNumber.SelectedIndex = counter

                End If
            End If

        End With

        objEmployees = New VELRERIX.clsEmployees

        ' Reloads mobjEmployee from the database by the active key, so the form holds a fresh copy
        ' after the combos are rebuilt.
        If gobjVELRERIX.TorteTecSelectEntity("Employee", lngActiveContactPk, objEmployees) Then
            mobjEmployee = objEmployees.Item(1)
        End If

        objEmpContact = Nothing
        RepopulateEmployeeStaffCbo = True

TidyUpAndExit:

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.RepopulateEmployeeStaffCbo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Puts gobjGlobalData.CurrentEmployee back to the employee held in mlngfrmMainPKEmployee. It
    ''' changes nothing if the select returns False.
    ''' </summary>
    Private Function ResetEmployee() As Boolean

        On Error GoTo ErrLabel

        Dim tempObj As New VELRERIX.clsEmployees


        If gobjVELRERIX.TorteTecSelectEntity("Employee", mlngfrmMainPKEmployee, tempObj) Then
            gobjGlobalData.CurrentEmployee = tempObj.Item(1)
        End If

TidyUpAndExit:

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ResetEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

End Class
