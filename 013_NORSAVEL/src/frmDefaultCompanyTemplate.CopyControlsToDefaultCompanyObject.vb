' Builds a clsDefaultCompany record from the default company settings form and saves it through
' gobjVELRERIX inside a transaction. InsertData and UpdateData begin the transaction, call
' InsertDefaultCompany or UpdateDefaultCompany, then commit on success or roll back on failure,
' and report problems through DisplayInformationMessage. Both of those persistence methods fill a
' new record with CopyControlsToDefaultCompanyObject, which reads the form's controls and the
' module fields mlngPKDefaultCompany and mstrEmail*. The event handlers set Dirty when a setting
' changes, and the cboDay and cboWeekNumber Validating handlers rebuild mcolCompanyMonths to
' recompute the first monthly payslip and period-end dates. Each method's error handler re-raises
' the error, relabelling its Source when it was "NORSAVEL".
Imports VELRERIX

Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the transaction opens, the insert succeeds and the commit succeeds;
    ''' every other path returns False.
    ''' </summary>
    Private Function InsertData() As Boolean

        ' Return TRUE if saved successfully else return False

        Dim lstrMessage As String = ""
        ' Any run-time error in the body jumps to err_Renamed, which re-raises it, so callers get
        ' an exception rather than a False result.
        On Error GoTo err_Renamed

        ' Start a transaction
        InsertData = True
        ' The True on the previous line is overwritten at once, so the result starts as whatever
        ' TorteTecBeginTransaction returns.
        InsertData = gobjVELRERIX.TorteTecBeginTransaction

        If InsertData Then
            ' InsertDefaultCompany runs inside the open transaction, so its insert is kept or
            ' discarded by the commit or rollback below.
            If InsertDefaultCompany() Then
                InsertData = True
            Else
                InsertData = False
                ' The message is left empty on purpose, so a failed insert followed by a
                ' successful rollback returns False without showing any message.
                lstrMessage = ""
            End If

            ' Commit transaction
            If InsertData Then
                ' A failed commit turns an otherwise successful insert into a False result and
                ' sets the message that is shown below.
                If Not gobjVELRERIX.TorteTecCommitTransaction() Then
                    lstrMessage = "Failed to commit transaction"
                    InsertData = False
                End If
            Else
                ' A successful rollback needs no action, because the result is already False; only
                ' a failed rollback sets a message.
                If gobjVELRERIX.TorteTecRollbackTransaction Then
                Else
                    lstrMessage = "Failed to rollback the transaction"
                    InsertData = False
                End If
            End If
        Else
            ' The result is already False here, because it came from TorteTecBeginTransaction, so
            ' only the message is set.
            lstrMessage = "Failed to open transaction"
        End If

        ' Both conditions are required, so the silent insert-failure path leaves the message blank
        ' and no dialog is shown.
        If (InsertData = False) And (lstrMessage <> "") Then
            Call DisplayInformationMessage(lstrMessage)
        End If

        Exit Function

err_Renamed:

        With Err
            ' Only errors whose Source is "NORSAVEL" (case-insensitive) are relabelled with this
            ' method's name; errors from other sources keep their own Source when re-raised.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.InsertData"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Runs within the transaction opened by InsertData; it returns False if copying fails, and
    ''' otherwise returns the result of TorteTecInsertEntity.
    ''' </summary>
    Private Function InsertDefaultCompany() As Boolean

        Dim objNewRecord As clsDefaultCompany
        Dim ctlP As New System.Windows.Forms.Control 'variant

        On Error GoTo err_Renamed

        ' Create a new object to represent the new record
        objNewRecord = New clsDefaultCompany

        ' Copy the information on the form to the object that is to be inserted
        ' Call the copy routine for the default company class

        If CopyControlsToDefaultCompanyObject(objNewRecord) Then
            ' The copy result decides whether the insert below is attempted at all.
            InsertDefaultCompany = True
        Else
            InsertDefaultCompany = False
        End If

        ' Insert the object to the database
        If InsertDefaultCompany = True Then
            ' The record is passed under the entity name "DefaultCompany", and the boolean result
            ' becomes this method's return value.
            InsertDefaultCompany = gobjVELRERIX.TorteTecInsertEntity("DefaultCompany", objNewRecord, -1)
        End If

        ' Drops the local reference to the record once the insert call has returned.
        objNewRecord = Nothing

        Exit Function

err_Renamed:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.InsertDefaultCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Like InsertData, but the inner step may either update or insert depending on
    ''' ModificationMode, and every False result shows a message.
    ''' </summary>
    Private Function UpdateData() As Boolean

        On Error GoTo err_Renamed

        Dim lstrMessage As String = ""

        ' Start a transaction
        UpdateData = True
        ' The result starts as the outcome of opening the transaction, replacing the True set just
        ' before.
        UpdateData = gobjVELRERIX.TorteTecBeginTransaction

        If UpdateData Then
            ' Calls UpdateDefaultCompany inside the open transaction; its False result leads to a
            ' rollback below.
            If UpdateDefaultCompany Then
                UpdateData = True
            Else
                UpdateData = False
                ' Unlike InsertData, a failed inner step keeps a message, so the user is told even
                ' when the rollback succeeds.
                lstrMessage = "Default Company details could not be updated"
            End If

            ' Commit transaction
            If UpdateData Then
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    lstrMessage = "Failed to commit transaction"
                    UpdateData = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction Then
                Else
                    lstrMessage = "Failed to rollback the transaction"
                    UpdateData = False
                End If
            End If
        Else
            lstrMessage = "Failed to open transaction"
        End If

        ' No emptiness check is made here, and every path that reaches this point with a False
        ' result has already set lstrMessage.
        If UpdateData = False Then
            Call DisplayInformationMessage(lstrMessage)
        End If


        Exit Function

err_Renamed:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.UpdateData"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Chooses between update and insert from ModificationMode and returns that call's result; if
    ''' copying fails, the function keeps its default False.
    ''' </summary>
    Private Function UpdateDefaultCompany() As Boolean

        Dim objNewDefaultCompany As New clsDefaultCompany

        On Error GoTo err_Renamed

        ' Populate the company class with the information on the form

        ' Call the population routine for the default company class

        If CopyControlsToDefaultCompanyObject(objNewDefaultCompany) Then

            ' Update mode relies on CopyControlsToDefaultCompanyObject having set
            ' PKDefaultCompany, so the entity layer knows which row to change.
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                ' Modification mode is Update
                UpdateDefaultCompany = gobjVELRERIX.TorteTecUpdateEntity("DefaultCompany", objNewDefaultCompany)
            Else
                ' Modification mode is Insert
                UpdateDefaultCompany = gobjVELRERIX.TorteTecInsertEntity("DefaultCompany", objNewDefaultCompany, -1)
            End If
        End If

        Exit Function

err_Renamed:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.UpdateDefaultCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Fills every field of the passed record from the form; it either returns True or raises
    ''' through err_Renamed, because its handler re-raises instead of returning False.
    ''' </summary>
    Private Function CopyControlsToDefaultCompanyObject(ByRef rObjDefaultCompany As clsDefaultCompany) As Boolean
        ' Copy the information on the form to the DefaultCompanyObject
        ' that is to be updated or inserted into the database.


        On Error GoTo err_Renamed

        Dim lintIndex As Integer 'Variant
        Dim lintPosition As Integer 'Variant
        Dim lintPosition2 As Integer 'Variant
        Dim lstrComponent As String
        Dim lstrPosition As String
        Dim item As DataItem


        ' All the assignments below target the passed record, so the caller's object is filled in
        ' place.
        With rObjDefaultCompany

            ' The primary key is copied only in update mode, so a record built for insert keeps
            ' whatever key the new object starts with.
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                .PKDefaultCompany = mlngPKDefaultCompany
            End If

            ' If no tax district is selected, the first list entry is used, so this list must hold
            ' at least one item or Items(0) raises.
            If cboTaxDistrict2.SelectedIndex >= 0 Then
                item = cboTaxDistrict2.Items(cboTaxDistrict2.SelectedIndex)
            Else
                item = cboTaxDistrict2.Items(0)
            End If
            .FKTaxDistrict = item.ID

            ' Same fallback as the tax district: with no selection, the first section entry's ID
            ' is stored.
            If cboSection.SelectedIndex >= 0 Then
                item = cboSection.Items(cboSection.SelectedIndex)
            Else
                item = cboSection.Items(0)
            End If
            .FKSection = item.ID

            ' The accounts office is stored as the combo's text, not as an item ID.
            .AccountOffice = cboAccountsOffice.Text

            ' The payment frequency is coded as monthly 1, quarterly 2 and annual 3; if none of
            ' the three is checked, the field keeps its existing value.
            If optQuarterly.Checked Then
                .HMRCPayment = 2
            ElseIf optMonthly.Checked Then
                .HMRCPayment = 1
            ElseIf optAnnual.Checked Then
                .HMRCPayment = 3
            End If

            ' CLng converts the combo's text, so a blank or non-numeric entry raises into the
            ' error handler.
            .AnnualTaxMonth = CLng(cboPaidTaxMonth.Text)

            ' There is no fallback for this combo: a SelectedIndex of -1 makes Items(-1) raise, so
            ' a BACS file format must be selected.
            item = cboBACSFileFormat.Items(cboBACSFileFormat.SelectedIndex)
            .FKLUBACSFileFormat = item.ID

            If chkShowBACSHeader.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ShowBACSHeader = True
            Else
                .ShowBACSHeader = False
            End If

            If chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CHAPSAdviceIndicator = True
            Else
                .CHAPSAdviceIndicator = False
            End If

            If chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Checked Then
                .BACSListDates = True
            Else
                .BACSListDates = False
            End If

            ' Stores the raw list index (-1 when nothing is selected); the same value is assigned
            ' again further down.
            .NICMethod = cboNIMethod.SelectedIndex

            If chkSmallEmployer.CheckState = System.Windows.Forms.CheckState.Checked Then
                .SERelief = True
            Else
                .SERelief = False
            End If

            ' Scheme type
            If optSchemeType(0).Checked Then
                .SchemeType = qgSchemeTypeEnum.qgSchemeTypeAggregated
            ElseIf optSchemeType(1).Checked Then
                .SchemeType = qgSchemeTypeEnum.qgSchemeTypeDefined
            ElseIf optSchemeType(2).Checked Then
                .SchemeType = qgSchemeTypeEnum.qgSchemeTypeStakeholder
            End If

            If chkDisplayForenames.CheckState = System.Windows.Forms.CheckState.Checked Then
                .DisplayForenames = True
            Else
                .DisplayForenames = False
            End If

            ' A blank or whitespace-only entry stores -1 as the staff number length; otherwise
            ' CInt parses the text and raises on non-numeric input.
            If Trim(txtStaffNumberLength.Text) = "" Then
                .StaffNoLength = -1
            Else
                .StaffNoLength = CInt(txtStaffNumberLength.Text)
            End If

            ' The calculation type is the combo's index, so the stored value depends on the order
            ' of the list items.
            .CalculationType = cboCoCalcMeth.SelectedIndex

            ' Pay frequency, pay method and NI code letter each need a selected item, because an
            ' index of -1 raises when the list is indexed.
            item = cboCoPayFreq.Items(cboCoPayFreq.SelectedIndex)
            .FKLUPayFrequency = item.ID
            item = Nothing

            item = cboPayMethod.Items(cboPayMethod.SelectedIndex)
            .FKLUPaymentMethod = item.ID
            item = Nothing

            item = cboNICodeLetter.Items(cboNICodeLetter.SelectedIndex)
            .FKLUNICode = item.ID

            .NICMethod = cboNIMethod.SelectedIndex

            If chkIrregularPayments.Checked Then
                .IrregularPayment = True
            Else
                .IrregularPayment = False
            End If

            ' The radio groups map to single-letter codes A to E; if none is checked, the existing
            ' value is kept.
            If Rad16.Checked Then
                .NormalHoursWorked = "A"
            ElseIf rad16to23.Checked Then
                .NormalHoursWorked = "B"
            ElseIf rad24to29.Checked Then
                .NormalHoursWorked = "C"
            ElseIf rad30More.Checked Then
                .NormalHoursWorked = "D"
            ElseIf radOther.Checked Then
                .NormalHoursWorked = "E"
            End If

            If chkHolidayHours.CheckState = System.Windows.Forms.CheckState.Checked Then
                .HolidayHours = True
            Else
                .HolidayHours = False
            End If

            ' Only an exactly empty box maps to 0; text containing just spaces is not trimmed here
            ' and goes to CDbl.
            If txtHolidayAllowance.Text = "" Then
                .HolsAllowance = 0
            Else
                .HolsAllowance = CDbl(txtHolidayAllowance.Text)
            End If

            ' Format rounds to two decimals before converting back, so "7.456" becomes the string
            ' "7.46" and then 7.46; a blank box raises into the error handler.
            .StdHours = CDbl(Format(CDbl(txtStandardHours.Text), "################0.00"))
            ' The same round-trip through Format keeps four decimals for the rate, so "9.123456"
            ' is stored as 9.1235.
            .PayRate = CDbl(Format(CDbl(txtRatePerHour.Text), "###################0.0000"))

            ' Trimming makes a whitespace-only rounding entry count as blank and store 0.
            If Trim(txtRounding.Text) = "" Then
                .Rounding = 0
            Else
                .Rounding = CDbl(Trim(txtRounding.Text))
            End If

            If chkPayEmpNoHours.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PayifNoHours = True
            Else
                .PayifNoHours = False
            End If

            If chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ExcludeOnHold = True
            Else
                .ExcludeOnHold = False
            End If

            If chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Salaried = True
            Else
                .Salaried = False
            End If

            ' DEOFormat is True for any choice other than the CSV radio button.
            .DEOFormat = Not radCSV.Checked

            ' For effective date
            Select Case True
                Case radEffectiveDateStartOfPayPeriod.Checked
                    .EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Pay_Period
                Case radEffectiveDateStartDate.Checked
                    .EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Join_Date
                Case radEffectiveDateDayBefore.Checked
                    .EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Tax_Year
            End Select

            ' For basic pay adjustment
            Select Case True
                Case optBasicPayAdjustmentStat.Checked
                    .BasicPayAdjustment = qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentReduceBasicPay
                Case optBasicPayAdjustmentNoPay.Checked
                    .BasicPayAdjustment = qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentZeroiseBasicPay
                Case optBasicPayAdjustmentPayAsEntered.Checked
                    .BasicPayAdjustment = qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentNoAdjustment
            End Select

            ' First payslip dates
            .FirstWeeklyPayslipDate = mecWeekPayslipDate.Text
            .FirstWeeklyPayPeriodEndDate = mecWeekPayPeriodEnd.Text
            .FirstTwoWeeklyPayslipDate = mecTwoWeekPayslipDate.Text
            .FirstTwoWeeklyPayPeriodEndDate = mecTwoWeekPayPeriodEnd.Text
            .FirstFourWeeklyPayslipDate = mecFourWeekPayslipDate.Text
            .FirstFourWeeklyPayPeriodEndDate = mecFourWeekPayPeriodEnd.Text
            .FirstMonthlyPayslipDate = mecMonthPayslipDate.Text
            .FirstMonthlyPayPeriodEndDate = mecMonthPayPeriodEnd.Text

            ' Set last of month if required

            If optMonthRepeatedType(0).Checked Then
                .DateOfEachMonth = CInt(txtDayNumber.Text)
                .WeekNumberOfMonth = -1
                .DayOfWeek = -1
                .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth
            Else
                ' The last-day choice sets only the enum and leaves DateOfEachMonth,
                ' WeekNumberOfMonth and DayOfWeek as they are on the record.
                If radLastDayOfMonth.Checked Then
                    .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth
                Else
                    .DateOfEachMonth = -1
                    ' The nth-weekday setting stores raw combo indexes, with the day of month set
                    ' to -1; for example, week index 1 and day index 4 are stored as 1 and 4.
                    .WeekNumberOfMonth = cboWeekNumber.SelectedIndex
                    .DayOfWeek = cboDay.SelectedIndex
                    .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth
                End If
            End If

            ' These payslip options take the boolean comparison directly instead of using If/Else.
            .SinglePayslipPerPage = (chkSinglePayslip.CheckState = System.Windows.Forms.CheckState.Checked)
            .ForenamesOnPayslip = (chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowPayMethod = (chkShowPayMethod.CheckState = System.Windows.Forms.CheckState.Checked)
            .PrintZeroNetPay = (chkPrintZeroNetPay.CheckState = System.Windows.Forms.CheckState.Checked)
            .PrintSecurityPayslipBoxes = (chkPayslipBoxes.CheckState = System.Windows.Forms.CheckState.Checked)
            .WindowedOHPZ1 = (chkWindowedOHPZ1.CheckState = System.Windows.Forms.CheckState.Checked)

            .PrintSalutation = (chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Checked)
            .SuppressTitles = (chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowHolidayPay = (chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowHolidayCredits = (chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowERNI = (chkShowERNI.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowEmployersPension = (chkShowEmployersPension.CheckState = System.Windows.Forms.CheckState.Checked)

            .EmailPayslipToEmp = (chkEmailPayslip.CheckState = System.Windows.Forms.CheckState.Checked)

            ' The payslip type requires a selected item, and the same ID is assigned again a few
            ' lines down.
            item = cboPayslipType.Items(cboPayslipType.SelectedIndex)
            .FKPayslipReport = item.ID

            .PageThrowSections = (chkPageThrowBetweenSections.CheckState = System.Windows.Forms.CheckState.Checked)
            .SupressSupercededP11 = (chkSuppressSupercededP11.CheckState = System.Windows.Forms.CheckState.Checked)
            .SuppressTitleShading = (chkSuppressTitleShading.CheckState = System.Windows.Forms.CheckState.Checked)
            .ShowEeCostIRRem = (chkERCostIRRem.CheckState = System.Windows.Forms.CheckState.Checked)
            .YTDIRRem = (chkYTDIRRem.CheckState = System.Windows.Forms.CheckState.Checked)

            If chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ThreePartP45Stat = True
            Else
                .ThreePartP45Stat = False
            End If

            item = cboPayslipType.Items(cboPayslipType.SelectedIndex)
            .FKPayslipReport = item.ID
            .ShowAddressOnPayrollLabels = (chkShowAddressOnPayrollLabels.CheckState = System.Windows.Forms.CheckState.Checked)
            .CalcAuditNINetRebate = (chkCalcAudit.CheckState = System.Windows.Forms.CheckState.Checked)


            ' First reset all GL Code levels
            .CompanyGLCode = ""
            .GLCodeCompanyLength = -1
            .GLCodeDivisionLength = -1
            .GLCodeDepartmentLength = -1
            .GLCodeLocationLength = -1
            .GLCodeEventLength = -1
            .GLCodeCompanyPosition = -1
            .GLCodeDivisionPosition = -1
            .GLCodeDepartmentPosition = -1
            .GLCodeLocationPosition = -1
            .GLCodeEventPosition = -1

            ' With an empty list box, the company GL code stays empty and all levels stay at -1.
            If lstGLCodeFormat.Items.Count > 0 Then
                ' Set values entered by the user
                .CompanyGLCode = txtCompanyGLCode.Text

                ' For each of the items in the listbox, populate the information
                For lintIndex = 0 To lstGLCodeFormat.Items.Count - 1
                    ' Get the position and length of this item
                    lstrPosition = GetItemStringNET(lstGLCodeFormat, lintIndex)
                    lintPosition2 = InStr(1, lstrPosition, vbTab)

                    ' An entry without a tab is skipped, and a name matching none of the cases
                    ' below is ignored as well.
                    If lintPosition2 > 0 Then
                        ' Get the information and decide what to do with it.
                        lstrComponent = LeftString(lstrPosition, lintPosition2 - 1)
                        ' The text after the tab is parsed as the length; a non-numeric value
                        ' raises into the error handler.
                        lintPosition = CInt(Mid(lstrPosition, lintPosition2 + 1))

                        ' Set the appropriate level
                        Select Case lstrComponent
                            Case "Company    "
                                ' This is a company level
                                .GLCodeCompanyPosition = lintIndex
                                .GLCodeCompanyLength = lintPosition

                            Case "Division   "
                                ' This is a Division level
                                .GLCodeDivisionPosition = lintIndex
                                .GLCodeDivisionLength = lintPosition

                            Case "Department "
                                ' This is a department level
                                .GLCodeDepartmentPosition = lintIndex
                                .GLCodeDepartmentLength = lintPosition

                            Case "Location   "
                                ' This is a Location level
                                .GLCodeLocationPosition = lintIndex
                                .GLCodeLocationLength = lintPosition

                            ' The "Element    " entry fills the Event position and length fields.
                            Case "Element    "
                                ' This is a Event level
                                .GLCodeEventPosition = lintIndex
                                .GLCodeEventLength = lintPosition

                        End Select
                    End If
                Next lintIndex
            End If

            ' The text for not paying direct and the text for paying direct come from separate
            ' text boxes.
            .QuarterlyRptTextNotPD = txtQuarterlyTaxTextNotPayDirect.Text
            .QuarterlyRptTextPayDirect = txtQuarterlyTaxText.Text

            If chkPayDirect.CheckState = System.Windows.Forms.CheckState.Checked Then
                .PayDirect = True
            Else
                .PayDirect = False
            End If

            If chkOnePageCalcAuditReport.CheckState = System.Windows.Forms.CheckState.Checked Then
                .OnePageCalcAuditReport = True
            Else
                .OnePageCalcAuditReport = False
            End If

            ' An empty combo text means no postponement and stores 0; non-empty text needs a
            ' selected item, or Items(-1) raises.
            If cboWeeks.Text = "" Then
                .WeeklyPostponement = 0
            Else
                item = cboWeeks.Items(cboWeeks.SelectedIndex)
                .WeeklyPostponement = item.ID
            End If

            If cboTwoWeeks.Text = "" Then
                .TwoWeeklyPostponement = 0
            Else
                item = cboTwoWeeks.Items(cboTwoWeeks.SelectedIndex)
                .TwoWeeklyPostponement = item.ID
            End If

            If cboFourWeeks.Text = "" Then
                .FourWeeklyPostponement = 0
            Else
                item = cboFourWeeks.Items(cboFourWeeks.SelectedIndex)
                .FourWeeklyPostponement = item.ID
            End If

            If cboMonthly.Text = "" Then
                .MonthlyPostponement = 0
            Else
                item = cboMonthly.Items(cboMonthly.SelectedIndex)
                .MonthlyPostponement = item.ID
            End If

            ' Subject/email body

            .EmailSubject = mstrEmailSubject
            .EmailMessage = mstrEmailBody
            .CompanyEmailSubject = mstrEmailCompanySubject
            .CompanyEmailMessage = mstrEmailCompanyBody


        End With

        ' This is reached only when every assignment above succeeded, which is why False is never
        ' returned from this method.
        Return True

err_Renamed:

        With Err
            ' The handler re-raises the error, so callers that check for a False return never see
            ' a failed copy that way.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.CopyControlsToDefaultCompanyObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Each of these handlers only sets Dirty to True, flagging the form's settings as changed.
    ''' </summary>
    Private Sub chkShowReportMaximized_Click()
        Dirty = True
    End Sub

    Private Sub chkBackProEmp_Click()
        Dirty = True
    End Sub

    Private Sub chkChgComp_Click()
        Dirty = True
    End Sub

    Private Sub chkChgEmp_Click()
        Dirty = True
    End Sub

    Private Sub chkCreateCompanies_Click()
        Dirty = True
    End Sub

    Private Sub chkDelEmp_Click()
        Dirty = True
    End Sub

    Private Sub chkFBI_Click()
        Dirty = True
    End Sub

    Private Sub chkQPayAllowed_Click()
        Dirty = True
    End Sub

    Private Sub chkShowReportSelection_Click()
        Dirty = True
    End Sub

    Private Sub chkSupervisor_Click()
        Dirty = True
    End Sub

    Private Sub chkViewComp_Click()
        Dirty = True
    End Sub

    Private Sub chkViewEmp_Click()
        Dirty = True
    End Sub


    ''' <summary>
    ''' A new accounts office selection marks the form dirty; the saved value is the combo's text.
    ''' </summary>
    Private Sub cboAccountsOffice_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAccountsOffice.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboBACSFileFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBACSFileFormat.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboCHAPSFileFormat_Click()
        Dirty = True
    End Sub

    Private Sub cboCoCalcMeth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub cboCoPayFreq_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub


    Private Sub cboDay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDay.SelectedIndexChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Rebuilds the first pay month from the current date controls and writes the regenerated dates
    ''' back into them; the cboWeekNumber Validating handler repeats these steps, so a change to one
    ''' needs the same change in the other.
    ''' </summary>
    Private Sub cboDay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboDay.Validating
        ' Cancel is read and written back unchanged, so this handler never stops focus from
        ' leaving the combo.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Re-generate tax dates
        ' Create a company month for the first (only) month (required for
        ' the call to GenerateTaxMonthsWithDifferentDates
        mcolCompanyMonths = New clsCompanyMonths

        With mcolCompanyMonths.Add("")
            .MonthNumber = 1
            ' Both the start and end dates of the month are set to the period-end text.
            .MonthStartDate = mecMonthPayPeriodEnd.Text
            .MonthEndDate = mecMonthPayPeriodEnd.Text
            .PayDate = mecMonthPayslipDate.Text
        End With


        ' The day index is shifted to start at 1, so index 0 is passed as 1, while the week index
        ' is passed unshifted; the period end is passed as dd/MM/yyyy.
        GenerateTaxMonthsWithDifferentDates((cboDay.SelectedIndex + 1), cboWeekNumber.SelectedIndex, FormatString(mecMonthPayPeriodEnd.Text, "dd/MM/yyyy"))

        ' Show the information that was generated for the first month in the
        ' controls on the FORM.
        mecMonthPayslipDate.Text = FormatString(mcolCompanyMonths.Item(1).PayDate, DateFormat)
        mecMonthPayPeriodEnd.Text = FormatString(mcolCompanyMonths.Item(1).MonthEndDate, DateFormat)
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub cboNIMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNIMethod.SelectedIndexChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Both typing in and selecting from the payslip type combo mark the form dirty.
    ''' </summary>
    Private Sub cboPayslipType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayslipType.TextChanged
        Dirty = True
    End Sub

    Private Sub cboPayslipType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayslipType.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboTaxDistrict2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxDistrict2.SelectedIndexChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Text changes set Dirty, while the date regeneration waits until the Validating event below.
    ''' </summary>
    Private Sub cboWeekNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWeekNumber.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Same steps as cboDay_Validating, so changing either the week or the day recomputes the first
    ''' monthly payslip date.
    ''' </summary>
    Private Sub cboWeekNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboWeekNumber.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Re-generate tax dates
        ' Create a company month for the first (only) month (required for
        ' the call to GenerateTaxMonthsWithDifferentDates
        mcolCompanyMonths = New clsCompanyMonths

        With mcolCompanyMonths.Add("")
            .MonthNumber = 1
            .MonthStartDate = mecMonthPayPeriodEnd.Text
            .MonthEndDate = mecMonthPayPeriodEnd.Text
            .PayDate = mecMonthPayslipDate.Text
        End With


        ' The arguments are built exactly as in cboDay_Validating: day index plus 1, the raw week
        ' index and the period end formatted as dd/MM/yyyy.
        GenerateTaxMonthsWithDifferentDates((cboDay.SelectedIndex + 1), cboWeekNumber.SelectedIndex, FormatString(mecMonthPayPeriodEnd.Text, "dd/MM/yyyy"))

        ' Show the information that was generated for the first month in the
        ' controls on the FORM.
        mecMonthPayslipDate.Text = FormatString(mcolCompanyMonths.Item(1).PayDate, DateFormat)
        mecMonthPayPeriodEnd.Text = FormatString(mcolCompanyMonths.Item(1).MonthEndDate, DateFormat)
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' These CheckStateChanged handlers only set Dirty; the checkbox values themselves are read
    ''' later by CopyControlsToDefaultCompanyObject.
    ''' </summary>
    Private Sub chkBACSListDates_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBACSListDates.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkCalcAudit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCalcAudit.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkChapsAdvice_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChapsAdvice.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkDisplayForenames_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDisplayForenames.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkERCostIRRem_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkERCostIRRem.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkForenamesOnPayslip_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkForenamesOnPayslip.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkPageThrowBetweenSections_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPageThrowBetweenSections.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkPayEmpNoHours_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayEmpNoHours.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkPayslipBoxes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayslipBoxes.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkPrintSalutation_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrintSalutation.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkPrintZeroNetPay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrintZeroNetPay.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub chkShowAddressOnPayrollLabels_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowAddressOnPayrollLabels.CheckStateChanged
        Dirty = True
    End Sub
End Class
