' Fills the company form with default settings for a new company, taking them from a stored
' default-company record and from the period calendars of the current tax year. The single method
' first finds the default record through a three-step fallback. It then copies that record's flags
' and codes into check boxes, option buttons and combo boxes, and resets bank, HMRC and amount
' fields to blanks or zeros. Next it builds the weekly, two-weekly, four-weekly and monthly period
' collections, and only after that asks the form's Generate and PopulateCurrent routines to
' display them. The form's Populated flag is False while this runs and becomes True only when
' every step has finished; any runtime error is raised again to the caller.
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every default has been written to the form, or False when no
    ''' default-company record can be found by any of the three lookups. Other failures do not
    ''' return False: they go to Err_Handler, which raises the error again. The form collections
    ''' mcolCompanyWeeks, mcolCompanyTwoWeeks, mcolCompanyFourWeeks and mcolCompanyMonths are each
    ''' cleared and rebuilt here, so whatever they held before is lost.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean

        Dim larsDefaults As VELRERIX.clsDefaultCompanys
        Dim larsFBIRegistrations As clsFBIRegistrations
        Dim larsLUPayFrequencys As clsLUPayFrequencys
        ' Starts as a new, empty record so the variable is never Nothing before a lookup succeeds;
        ' it is then replaced by the first record of whichever lookup below returns data.
        Dim larsObj As New clsDefaultCompany
        Dim larsPeriodMonths As clsPeriodMonths
        Dim larsPeriodWeeks As clsPeriodWeeks
        Dim larsSections As clsSections
        Dim larsTaxDistricts As clsTaxDistricts
        ' Loop counter shared by all four period loops below, weekly, two-weekly, four-weekly and
        ' monthly, not only the monthly one.
        Dim llngCoMonthID As Integer
        ' Created New here; after the four-week loop it refers to the last group added, whose
        ' number, end date and pay date seed the extra closing period appended afterwards.
        Dim larsCompanyFourWeek As New clsCompanyFourWeek
        Dim larsCompanyFourWeek1 As clsCompanyFourWeek
        ' Created New here; after the two-week loop it refers to the last pair added, whose values
        ' seed the extra closing period appended afterwards.
        Dim larsCompanyTwoWeek As New clsCompanyTwoWeek
        Dim larsCompanyTwoWeek1 As clsCompanyTwoWeek
        Dim lobjCompanyMonth As clsCompanyMonth
        Dim lobjCompanyWeek As clsCompanyWeek
        ' Shared scratch string. It first receives the section and contact descriptions from
        ' SetSectionDescription and SetContactDescription, and later holds the four-character year
        ' text used to build the closing dates of the two-week and four-week lists.
        Dim lstrBACSDescription As String = ""
        Dim llngTaxYear As Integer
        Dim blnResult As Boolean
        Dim lngDistrict As Integer

        On Error GoTo Err_Handler

        ' Populated stays False until the very end, so it is still False when the method returns
        ' False early or leaves through the error handler.
        Me.Populated = False

        ' The BACS file format list is rebuilt according to the BACSTEL check box before the
        ' default's FKLUBACSFileFormat is looked up in it further down, so this call must come
        ' first.
        PopulateLUBACSFileFormatCombo(Me.chkBACSTEL.Checked)

        'Get the Default Company for the User's selected section
        larsDefaults = New VELRERIX.clsDefaultCompanys()
        ' Lookup order: first the default-company record linked to the current user's section; if
        ' none, the record linked to the section found under the description "(None)"; if still
        ' none, every default-company record, unsorted. In each case item 1 of the collection is
        ' used, as these collections are indexed from 1. Only when all three lookups fail does the
        ' user see a warning and the method return False.
        If Not gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(gobjGlobalData.CurrentUser.FKCurrentSection), larsDefaults, "") Then
            larsSections = New clsSections
            SelectSectionRecords(larsSections)
            ' IdentifySectionRecord fills lngDistrict with the key of the section matched by
            ' "(None)" in the list just loaded, and that key drives the second lookup.
            IdentifySectionRecord("(None)", larsSections, lngDistrict)
            If Not gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", lngDistrict, larsDefaults, "") Then
                If Not gobjVELRERIX.TorteTecSelectEntities("DefaultCompany", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, larsDefaults, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone) Then
                    Call DisplayWarningMessage("There is no default company record.")
                    Return False
                Else
                    larsObj = larsDefaults(1)
                End If
            Else
                larsObj = larsDefaults(1)
            End If
        Else
            larsObj = larsDefaults(1)
        End If

        If Me.cboSection.Items.Count > 0 Then
            ' Selects the user's current section in the combo by its item data and shows that
            ' section's description; an empty combo leaves the description blank instead.
            Me.cboSection.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboSection, CInt(gobjGlobalData.CurrentUser.FKCurrentSection))
            Call SetSectionDescription(CInt(gobjGlobalData.CurrentUser.FKCurrentSection), lstrBACSDescription)
            Me.txtDescription.Text = lstrBACSDescription
        Else
            Me.txtDescription.Text = ""
        End If

        ' The description box is written again here, so when the bureau combo has items the bureau
        ' contact's description replaces the section description shown just above.
        If Me.cboBureau.Items.Count > 0 Then
            Me.cboBureau.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboBureau, CInt(gobjGlobalData.CurrentCompany.FKContactBureau))
            Call SetContactDescription(CInt(gobjGlobalData.CurrentCompany.FKContactBureau), lstrBACSDescription)
            Me.txtDescription.Text = lstrBACSDescription
        Else
            Me.txtDescription.Text = ""
        End If

        If larsObj.DisplayForenames = True Then
            Me.chkDisplay(0).CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkDisplay(0).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Me.txtStaffNumberLength.Text = CStr(larsObj.StaffNoLength)

        Me.optCosting(0).Checked = True

        Me.txtCountry.Text = "UK"

        Me.chkDisableHolCredWarning.CheckState = System.Windows.Forms.CheckState.Unchecked

        Me.chkIncStatPayinHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked

        Me.lblClientNumber.Visible = False
        Me.txtClientNumber.Visible = False

        ' The tax district is selected here and again after the With block further down, both
        ' times from the same FKTaxDistrict key.
        Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, CInt(larsObj.FKTaxDistrict))

        ' HMRCPayment 3 selects annual and 2 selects quarterly; any other value, including 0 or 1,
        ' selects monthly.
        If larsObj.HMRCPayment = 3 Then
            Me.optAnnual.Checked = True
        ElseIf larsObj.HMRCPayment = 2 Then
            Me.optQuarterly.Checked = True
        Else
            Me.optMonthly.Checked = True
        End If

        ' A zero or negative month leaves the paid tax month combo text as it was.
        If larsObj.AnnualTaxMonth > 0 Then
            Me.cboPaidTaxMonth.Text = CStr(larsObj.AnnualTaxMonth)
        End If

        ' The mask is removed before the text is cleared and put back afterwards, so the empty
        ' text is set while no date mask applies, leaving a blank field that uses the format
        ' DateMask returns.
        Me.mecDateCessation.Mask = ""
        Me.mecDateCessation.Text = ""
        Me.mecDateCessation.Mask = DateMask()

        Me.chkRTIEnabled.Checked = True

        Me.imgLogo.Image = Nothing

        ' All statutory payment compensation and recovery boxes start at zero in two-decimal form.
        Me.txtSAPComp.Text = "0.00"
        Me.txtSMPRec.Text = "0.00"
        Me.txtASPPComp.Text = "0.00"
        Me.txtOSPPComp.Text = "0.00"
        Me.txtSMPComp.Text = "0.00"
        Me.txtSAPRec.Text = "0.00"
        Me.txtOSPPRec.Text = "0.00"
        Me.txtASPPRec.Text = "0.00"

        Me.txtApprenticeLevyOverride.Text = "0.00"
        Me.txtApprenticeLevyAllowanceOverride.Text = "0.00"

        If larsObj.P11DDue Then
            Me.optP11DDue.Checked = True
        Else
            Me.optP11DNotDue.Checked = True
        End If

        If larsObj.FreeOfTaxPayments Then
            Me.optFreeOfTaxPaymentsYes.Checked = True
        Else
            Me.optFreeOfTaxPaymentsNo.Checked = True
        End If

        If larsObj.ExpensesorBenefits Then
            Me.optExpensesorBenefitsYes.Checked = True
        Else
            Me.optExpensesorBenefitsNo.Checked = True
        End If

        If larsObj.EmpOutOfUK Then
            Me.optEmpOutOfUKYes.Checked = True
        Else
            Me.optEmpOutOfUKNo.Checked = True
        End If

        If larsObj.EmpPaidtoThirdParty Then
            Me.optEmpPaidtoThirdPartyYes.Checked = True
        Else
            Me.optEmpPaidtoThirdPartyNo.Checked = True
        End If

        If larsObj.ServicePayments Then
            Me.optServiceYes.Checked = True
        Else
            Me.optServicePaymentsNo.Checked = True
        End If

        If larsObj.PayDirect Then
            Me.chkPayDirect.Checked = True
        Else
            Me.chkPayDirect.Checked = False
        End If

        If larsObj.OnePageCalcAuditReport Then
            Me.chkOnePageCalcAuditReport.Checked = True
        Else
            Me.chkOnePageCalcAuditReport.Checked = False
        End If

        'HMRC Bank details - reset all fields to empty 
        Me.lblHMRCBankName.Text = ""
        Me.lblHMRCBankBranch.Text = ""
        Me.txtHMRCAccountNumber.Text = ""
        ' Searching the sort code list for an empty value selects whichever entry matches an empty
        ' string; the bank name, branch and account fields are blanked alongside so none of them
        ' shows details from a previous company.
        Me.cboHMRCBankSortCode.SelectedIndex =
            GetListIndexFromValuecbo(Me.cboHMRCBankSortCode, "")

        ' NICMethod is used directly as a list position, so it has to fall within the NI method
        ' combo's item range.
        Me.cboNIMethod.SelectedIndex = larsObj.NICMethod

        ' -1 and 0 both select the normal scheme type; any value outside -1 to 2 leaves all three
        ' options as they were.
        If larsObj.SchemeType = -1 Then
            Me.optSchemeTypeNormal.Checked = True
        ElseIf larsObj.SchemeType = 0 Then
            Me.optSchemeTypeNormal.Checked = True
        ElseIf larsObj.SchemeType = 1 Then
            Me.optSchemeTypeEmployee.Checked = True
        ElseIf larsObj.SchemeType = 2 Then
            Me.optSchemeTypePension.Checked = True
        End If

        ' The fund and scheme-type combos start on their first entry, but only when they hold any
        ' entries.
        If Me.cboFundName.Items.Count > 0 Then
            Me.cboFundName.SelectedIndex = 0
        End If

        If Me.cboSchemeType.Items.Count > 0 Then
            Me.cboSchemeType.SelectedIndex = 0
        End If

        ' Same mask-off, clear, mask-on sequence as for the cessation date, leaving the staging
        ' date blank.
        Me.mecStagingDate.Mask = ""
        Me.mecStagingDate.Text = ""
        Me.mecStagingDate.Mask = DateMask()

        Call PopulateAEPensionFund(-1, Me.cboAEFundName)
        Call PopulateAELetterPensionFund(-1, Me.cboAELetterPension)

        Me.radPRPAlignRelevantPayPeriod.Checked = True
        Me.radAlignPayPeriodEnd.Checked = True
        Me.optIncludePensionInGross.Checked = True

        With larsObj
            ' An NI code key of 0 or -1 counts as unset and picks the first letter in the list;
            ' any other key is looked up by item data.
            If .FKLUNICode = 0 _
            Or .FKLUNICode = -1 Then
                Me.cboNICodeLetter.SelectedIndex = 0
            Else
                Me.cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboNICodeLetter, CInt(.FKLUNICode))
            End If

            ' A payment method key of 0 picks the first entry; any other key is looked up by item
            ' data.
            If .FKLUPaymentMethod = 0 Then
                Me.cboPayMethod.SelectedIndex = 0
            Else
                Me.cboPayMethod.SelectedIndex =
                    GetListIndexFromItemDataCbo(Me.cboPayMethod, CInt(.FKLUPaymentMethod))
            End If


            ' Letters A to E map in order to the five normal-hours bands; any other letter, or an
            ' empty value, leaves the bands unchanged.
            If .NormalHoursWorked = "A" Then
                Me.Rad16.Checked = True
            ElseIf .NormalHoursWorked = "B" Then
                Me.rad16to23.Checked = True
            ElseIf .NormalHoursWorked = "C" Then
                Me.rad24to29.Checked = True
            ElseIf .NormalHoursWorked = "D" Then
                Me.rad30More.Checked = True
            ElseIf .NormalHoursWorked = "E" Then
                Me.radOther.Checked = True
            End If

            ' Option 2 selects start of pay period, 1 selects start date and 0 selects day before;
            ' any other value leaves the three buttons unchanged.
            If True = (.EffectiveDateOption = 2) Then
                Me.radEffectiveDateStartOfPayPeriod.Checked = True
            ElseIf True = (.EffectiveDateOption = 1) Then
                Me.radEffectiveDateStartDate.Checked = True
            ElseIf True = (.EffectiveDateOption = 0) Then
                Me.radEffectiveDateDayBefore.Checked = True
            End If

            ' The format keeps at least one integer digit and exactly two decimals, so 37.5 hours
            ' shows as "37.50"; the rate below uses four decimals, so 9.5 shows as "9.5000".
            Me.txtStandardHours.Text =
                Format(CDbl(.StdHours), "################0.00")

            Me.txtRatePerHour.Text =
                Format(CDbl(.PayRate), "###################0.0000")

            Me.chkHolidayHours.Checked = .HolidayHours
            Me.txtHolidayAllowance.Text = CStr(.HolsAllowance)

            If .IrregularPayment Then
                Me.chkIrregularPayments.Checked = True
            Else
                Me.chkIrregularPayments.Checked = False
            End If
        End With

        ' Set default tax district
        Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboTaxDistrict, CInt(larsObj.FKTaxDistrict))

        larsTaxDistricts = New clsTaxDistricts
        ' The district name label is set only when the district record is found; otherwise the
        ' label keeps the text it already had.
        If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(larsObj.FKTaxDistrict), larsTaxDistricts) Then
            Me.lblTaxDistrictName.Text =
                larsTaxDistricts(1).Description
        End If

        Me.txtTaxDistrictRef.Text = ""

        If larsObj.SERelief = True Then
            Me.chkSmallEmployer.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkSmallEmployer.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Me.txtContractorUTR.Text = ""
        Me.txtCMECRef.Text = ""

        ' DEOFormat True selects XML, False selects CSV.
        If larsObj.DEOFormat Then
            Me.radXML.Checked = True
        Else
            Me.radCSV.Checked = True
        End If

        If larsObj.ShowBACSHeader Then
            Me.chkShowBACSHeader.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkShowBACSHeader.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        ' BasicPayAdjustment 0, 1 and 2 select statutory, no pay and pay as entered; any other
        ' value leaves the three options unchanged.
        Select Case larsObj.BasicPayAdjustment
            Case 0
                Me.optBasicPayAdjustmentStat.Checked = True
            Case 1
                Me.optBasicPayAdjustmentNoPay.Checked = True
            Case 2
                Me.optBasicPayAdjustmentPayAsEntered.Checked = True
        End Select

        If larsObj.Salaried = True Then
            Me.chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        If larsObj.CHAPSAdviceIndicator = True Then
            Me.chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        If larsObj.PayifNoHours = True Then
            Me.chkPayEmpNoHours.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkPayEmpNoHours.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        If larsObj.ExcludeOnHold = True Then
            Me.chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        Me.lblBankName.Text = ""
        Me.lblBankBranch.Text = ""

        Me.cboBankSortCode.SelectedIndex =
            GetListIndexFromValuecbo(Me.cboBankSortCode, "")

        ' CalculationType is also used as a raw list position, while pay frequency and BACS format
        ' are looked up by item data; the BACS lookup relies on the list rebuilt at the start of
        ' the method.
        Me.cboCoCalcMeth.SelectedIndex = larsObj.CalculationType
        Me.cboCoPayFreq.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboCoPayFreq, CInt(larsObj.FKLUPayFrequency))
        Me.cboBACSFileFormat.SelectedIndex =
            GetListIndexFromItemDataCbo(Me.cboBACSFileFormat, CInt(larsObj.FKLUBACSFileFormat))
        Me.txtRounding.Text = CStr(larsObj.Rounding)
        Me.txtHolidayGPPer.Text = "0.00"

        Me.txtGPLimit.Text = "0.00"

        Me.txtAccountNumber.Text = ""

        ' Loads the week periods of the tax year held in gobjGlobalData.PKLUTaxYear; these weeks
        ' are the source for the weekly, two-weekly and four-weekly lists built below.
        llngTaxYear = gobjGlobalData.PKLUTaxYear
        larsPeriodWeeks = New clsPeriodWeeks
        blnResult = gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(llngTaxYear, larsPeriodWeeks)

        ' DayOfMonth checks the first repeat option, LastDayOfMonth the last-day option and
        ' DayOfSpecifiedWeekInMonth the second repeat option; the same setting later picks which
        ' month generator runs.
        If larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth Then
            Me.optMonthRepeatedType(0).Checked = True
        ElseIf larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth Then
            Me.radLastDayOfMonth.Checked = True
        ElseIf larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth Then
            Me.optMonthRepeatedType(1).Checked = True
        End If

        ' The day number text is filled only for a positive stored day.
        If larsObj.DateOfEachMonth > 0 Then
            Me.txtDayNumber.Text = CStr(larsObj.DateOfEachMonth)
        End If


        'PopulateCurrentCompanyWeekDetails
        Call Me.mcolCompanyWeeks.Clear()
        ' Copies each tax-year week, one to one, into the form's weekly collection; Add("")
        ' returns the new entry, which is then filled from the matching period week.
        For llngCoMonthID = 1 To larsPeriodWeeks.Count
            lobjCompanyWeek = Me.mcolCompanyWeeks.Add("")

            With lobjCompanyWeek
                .WeekNumber = larsPeriodWeeks(llngCoMonthID).WeekNumber
                .WeekStartDate = larsPeriodWeeks(llngCoMonthID).WeekStartDate
                .WeekEndDate = larsPeriodWeeks(llngCoMonthID).WeekEndDate
                .PayDate = larsPeriodWeeks(llngCoMonthID).PayDate
            End With
        Next llngCoMonthID

        ' Only the first week is then overridden with the default's first payslip and period end
        ' dates, and GenerateTaxWeeks receives those same two dates.
        Me.mcolCompanyWeeks(1).PayDate = larsObj.FirstWeeklyPayslipDate
        Me.mcolCompanyWeeks(1).WeekEndDate = larsObj.FirstWeeklyPayPeriodEndDate

        Call GenerateTaxWeeks(larsObj.FirstWeeklyPayslipDate, larsObj.FirstWeeklyPayPeriodEndDate)


        ' PopulateCurrentCompany2WeekDetails
        Call Me.mcolCompanyTwoWeeks.Clear()
        ' Pairs the weeks: each entry takes the start date of the odd week before it and the
        ' number, end date and pay date of the even week. With 52 weeks this gives 26 entries
        ' numbered 2, 4, ..., 52; with 53 weeks the odd week 53 is left unpaired.
        For llngCoMonthID = 2 To larsPeriodWeeks.Count Step 2
            larsCompanyTwoWeek = Me.mcolCompanyTwoWeeks.Add("")

            With larsCompanyTwoWeek
                .WeekNumber = larsPeriodWeeks(llngCoMonthID).WeekNumber
                .WeekStartDate = larsPeriodWeeks(llngCoMonthID - 1).WeekStartDate
                .WeekEndDate = larsPeriodWeeks(llngCoMonthID).WeekEndDate
                .PayDate = larsPeriodWeeks(llngCoMonthID).PayDate
            End With
        Next llngCoMonthID

        ' One extra period is appended after the pairs, following on from the last one: its number
        ' is one higher (52 gives 53), it starts the day after the last end date, and its end and
        ' pay dates are both built from "05", "04" and the year of the last pair's pay date,
        ' joined with the system date separator.
        larsCompanyTwoWeek1 = Me.mcolCompanyTwoWeeks.Add("")
        With larsCompanyTwoWeek1
            .WeekNumber = larsCompanyTwoWeek.WeekNumber + 1
            .WeekStartDate = DateAdd(DateInterval.Day, 1, larsCompanyTwoWeek.WeekEndDate)
            ' The pay date is formatted as dd/MM/yyyy and only the right four characters, the year
            ' digits, are kept.
            lstrBACSDescription =
                RightString(FormatString(CStr(larsCompanyTwoWeek.PayDate), "dd/MM/yyyy"), 4)

            ' CDate reads this text in the current culture, so which of the "05" and "04" parts
            ' becomes the day depends on the system's date settings.
            .WeekEndDate =
                CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrBACSDescription)

            .PayDate =
                CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrBACSDescription)

        End With

        ' The first two-week period takes the default's first payslip and period end dates.
        Me.mcolCompanyTwoWeeks(1).PayDate = larsObj.FirstTwoWeeklyPayslipDate
        Me.mcolCompanyTwoWeeks(1).WeekEndDate = larsObj.FirstTwoWeeklyPayPeriodEndDate

        ' GenerateTaxTwoWeeks is given the same first payslip and period end dates just written
        ' into the first entry.
        Call GenerateTaxTwoWeeks(larsObj.FirstTwoWeeklyPayslipDate, larsObj.FirstTwoWeeklyPayPeriodEndDate)

        ' PopulateCurrentCompanyFourWeekDetails
        Call Me.mcolCompanyFourWeeks.Clear()
        ' Groups weeks in fours: each entry takes the start date of week i-3 and the number, end
        ' date and pay date of week i, so 52 weeks give 13 entries numbered 4, 8, ..., 52, and any
        ' weeks after the last full group are left out.
        For llngCoMonthID = 4 To larsPeriodWeeks.Count Step 4
            larsCompanyFourWeek = Me.mcolCompanyFourWeeks.Add("")

            With larsCompanyFourWeek
                .WeekNumber = larsPeriodWeeks(llngCoMonthID).WeekNumber
                .WeekStartDate = larsPeriodWeeks(llngCoMonthID - 3).WeekStartDate
                .WeekEndDate = larsPeriodWeeks(llngCoMonthID).WeekEndDate
                .PayDate = larsPeriodWeeks(llngCoMonthID).PayDate
            End With
        Next llngCoMonthID

        ' The same closing period as for the two-week list: number one above the last group,
        ' starting the day after its end, with end and pay dates built from "05", "04" and the
        ' year of the last group's pay date.
        larsCompanyFourWeek1 = Me.mcolCompanyFourWeeks.Add("")
        With larsCompanyFourWeek1
            .WeekNumber = larsCompanyFourWeek.WeekNumber + 1
            .WeekStartDate = DateAdd(DateInterval.Day, 1, larsCompanyFourWeek.WeekEndDate)
            lstrBACSDescription =
                RightString(FormatString(CStr(larsCompanyFourWeek.PayDate), "dd/MM/yyyy"), 4)

            .WeekEndDate =
                CDate("05" & DateSeparator() & "04" & DateSeparator() &
                lstrBACSDescription)

            .PayDate =
                CDate("05" & DateSeparator() & "04" & DateSeparator() &
                lstrBACSDescription)

        End With

        ' The first four-week entry takes the default's own first dates, which
        ' GenerateTaxFourWeeks then receives as well.
        Me.mcolCompanyFourWeeks(1).PayDate = larsObj.FirstFourWeeklyPayslipDate
        Me.mcolCompanyFourWeeks(1).WeekEndDate = larsObj.FirstFourWeeklyPayPeriodEndDate

        Call GenerateTaxFourWeeks(larsObj.FirstFourWeeklyPayslipDate, larsObj.FirstFourWeeklyPayPeriodEndDate)

        'PopulateCompanyMonthDetails:
        llngTaxYear = gobjGlobalData.PKLUTaxYear
        larsPeriodMonths = New clsPeriodMonths
        ' Month periods of the same tax year are copied one to one into the monthly collection.
        blnResult = gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(llngTaxYear, larsPeriodMonths)

        Call Me.mcolCompanyMonths.Clear()
        For llngCoMonthID = 1 To larsPeriodMonths.Count
            lobjCompanyMonth = Me.mcolCompanyMonths.Add("")

            With lobjCompanyMonth
                .MonthNumber = larsPeriodMonths(llngCoMonthID).MonthNumber
                .MonthStartDate = larsPeriodMonths(llngCoMonthID).MonthStartDate
                .MonthEndDate = larsPeriodMonths(llngCoMonthID).MonthEndDate
                .PayDate = larsPeriodMonths(llngCoMonthID).PayDate
            End With
        Next llngCoMonthID

        'show the taxmonths in the layer areas and set up the latest picked numbers in the top area
        If larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth Then
            ' DayOfMonth passes the stored day number; LastDayOfMonth passes the fixed "31"
            ' instead of a stored day.
            Call GenerateTaxMonthsWithSameDates(CInt(larsObj.DateOfEachMonth), larsObj.FirstMonthlyPayPeriodEndDate)
        ElseIf larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth Then
            Call GenerateTaxMonthsWithSameDates("31", larsObj.FirstMonthlyPayPeriodEndDate)
        ElseIf larsObj.enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth Then
            ' DayOfSpecifiedWeekInMonth passes the stored weekday plus one, together with the week
            ' of the month and the first period end date.
            Call GenerateTaxMonthsWithDifferentDates(larsObj.DayOfWeek + 1, larsObj.WeekNumberOfMonth, larsObj.FirstMonthlyPayPeriodEndDate)
        End If
        ' Each period combo is set to its first entry only after all four lists have been
        ' generated, and its PopulateCurrent routine then shows that period's details.
        Me.cboTaxWeek.SelectedIndex = 0
        Call PopulateCurrentWeekDetails()

        Me.cboTaxTwoWeek.SelectedIndex = 0
        Call PopulateCurrentTwoWeekDetails()

        Me.cboTaxFourWeek.SelectedIndex = 0
        Call PopulateCurrentfourWeekDetails()

        Me.cboTaxMonth.SelectedIndex = 0
        Call PopulateCurrentMonthDetails()

        larsFBIRegistrations = New clsFBIRegistrations

        ' Only the first FBI registration record is used; if none is found the sender ID and
        ' password boxes keep their current text.
        If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, larsFBIRegistrations, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone) Then
            With larsFBIRegistrations(1)
                Me.txtSenderID.Text = .SenderId
                Me.txtPassword.Text = .AuthenicationValue
            End With
        End If

        Me.cboTitle.SelectedIndex = 0

        ' General ledger code controls are filled by a separate routine from the same default
        ' record.
        Call PopulateGLCodeControlsFromDefaultCompany(larsObj)


        With larsObj
            If .SinglePayslipPerPage Then
                Me.chkSinglePayslip.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkSinglePayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ForenamesOnPayslip Then
                Me.chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowPayMethod Then
                Me.chkShowPayMethod.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowPayMethod.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            'Add the printing of zero net pay lines option to set up
            If .PrintZeroNetPay Then
                Me.chkPrintZeroNetPay.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkPrintZeroNetPay.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .PrintSecurityPayslipBoxes Then
                Me.chkPayslipBoxes.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkPayslipBoxes.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            If .WindowedOHPZ1 Then
                Me.chkWindowedOHPZ1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkWindowedOHPZ1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .PrintSalutation Then
                Me.chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .SuppressTitles Then
                Me.chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowHolidayPay Then
                Me.chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowERNI Then
                Me.chkShowERNI.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowERNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowHolidayCredits Then
                Me.chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowEmployersPension Then
                Me.chkShowEmployersPension.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowEmployersPension.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .EmailPayslipToEmp Then
                Me.chkEmailPayslip.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkEmailPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            If .PageThrowSections Then
                Me.chkOtherReports(0).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkOtherReports(0).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .SupressSupercededP11 Then
                Me.chkOtherReports(1).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkOtherReports(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .SuppressTitleShading Then
                Me.chkOtherReports(2).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkOtherReports(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ShowEeCostIRRem Then
                Me.chkOtherReports(3).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkOtherReports(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .YTDIRRem Then
                Me.chkOtherReports(4).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkOtherReports(4).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            Me.cboPayslipType.SelectedIndex =
                GetListIndexFromItemDataCbo(Me.cboPayslipType, CInt(.FKPayslipReport))

            ' When the payslip report key is not found in the list, the selection falls back to
            ' the first entry.
            If Me.cboPayslipType.SelectedIndex = -1 Then
                Me.cboPayslipType.SelectedIndex = 0
            End If


            If .ShowAddressOnPayrollLabels Then
                Me.chkShowAddressOnPayrollLabels.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkShowAddressOnPayrollLabels.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .CalcAuditNINetRebate Then
                Me.chkCalcAudit.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkCalcAudit.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .BACSListDates Then
                Me.chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .ThreePartP45Stat Then
                Me.chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            ' PayDirect chooses which of the two stored quarterly report texts is shown.
            If .PayDirect Then
                Me.txtQuarterlyTaxText.Text = .QuarterlyRptTextPayDirect
            Else
                Me.txtQuarterlyTaxText.Text = .QuarterlyRptTextNotPD
            End If
        End With

        ' The configuration's NoParallelRun decides the parallel-run box. When a company object
        ' already exists, its ParallelRun is set to match and the bureau controls are refreshed
        ' from it; with no company object only the box changes.
        If gobjGlobalData.CurrentConfiguration.NoParallelRun Then
            Me.chkParallelRun.CheckState = System.Windows.Forms.CheckState.Unchecked
            If mobjCompany IsNot Nothing Then
                mobjCompany.ParallelRun = False
                PopulateBureauControls(mobjCompany)
            End If
        Else
            Me.chkParallelRun.CheckState = System.Windows.Forms.CheckState.Checked
            If mobjCompany IsNot Nothing Then
                mobjCompany.ParallelRun = True
                PopulateBureauControls(mobjCompany)
            End If
        End If

        ' Set up New Employee PayPeriod Postponement

        Me.radNewEmpPayPeriodPostponement.Checked = True

        ' New-employee weekly list: the value is used as the index, except 11, which maps to index
        ' 10, the same position as a value of 10.
        If larsObj.WeeklyPostponement = 11 Then
            Me.cboNewEmpWeekly.SelectedIndex = larsObj.WeeklyPostponement - 1
        Else
            Me.cboNewEmpWeekly.SelectedIndex = CInt(larsObj.WeeklyPostponement)
        End If

        ' Two-weekly list: 0 gives 0; 10 gives (10 - 2) / 2 = 4, the same as 8; other values are
        ' halved, so 6 gives 3. The / operator divides as Double and the result is converted on
        ' assignment, so an odd value such as 3 gives 1.5, which rounds to 2.
        If larsObj.TwoWeeklyPostponement = 0 Then
            Me.cboNewEmp2Weekly.SelectedIndex = 0
        ElseIf larsObj.TwoWeeklyPostponement = 10 Then
            Me.cboNewEmp2Weekly.SelectedIndex = (larsObj.TwoWeeklyPostponement - 2) / 2
        Else
            Me.cboNewEmp2Weekly.SelectedIndex = larsObj.TwoWeeklyPostponement / 2
        End If

        ' Four-weekly list: 0 gives 0; 8 gives (8 - 4) / 4 = 1, the same as 4; other values are
        ' divided by four, so 12 gives 3.
        If larsObj.FourWeeklyPostponement = 0 Then
            Me.cboNewEmp4Weekly.SelectedIndex = 0
        ElseIf larsObj.FourWeeklyPostponement = 8 Then
            Me.cboNewEmp4Weekly.SelectedIndex = (larsObj.FourWeeklyPostponement - 4) / 4
        Else
            Me.cboNewEmp4Weekly.SelectedIndex = larsObj.FourWeeklyPostponement / 4
        End If

        ' Monthly list: 2 maps to index 1, the same as a value of 1; any other value is used
        ' directly.
        If larsObj.MonthlyPostponement = 2 Then
            Me.cboNewEmpMonthly.SelectedIndex = larsObj.MonthlyPostponement - 1
        Else
            Me.cboNewEmpMonthly.SelectedIndex = CInt(larsObj.MonthlyPostponement)
        End If

        ' Set up Staging PayPeriod Postponement

        Me.radStagingPayPeriodPostponement.Checked = True

        ' The staging weekly list uses the value as its index with no adjustment, so 11 selects
        ' index 11 here rather than 10.
        Me.cboWeeks.SelectedIndex = CInt(larsObj.WeeklyPostponement)

        If larsObj.TwoWeeklyPostponement = 0 Then
            Me.cboTwoWeeks.SelectedIndex = 0
        Else
            Me.cboTwoWeeks.SelectedIndex = larsObj.TwoWeeklyPostponement / 2
        End If

        ' Staging four-weekly list: 0 and 4 both select index 0, 8 selects 1 and 12 selects 2; any
        ' other value leaves the selection unchanged.
        If larsObj.FourWeeklyPostponement = 0 Then
            Me.cboFourWeeks.SelectedIndex = 0
        ElseIf larsObj.FourWeeklyPostponement = 4 Then
            Me.cboFourWeeks.SelectedIndex = 0
        ElseIf larsObj.FourWeeklyPostponement = 8 Then
            Me.cboFourWeeks.SelectedIndex = 1
        ElseIf larsObj.FourWeeklyPostponement = 12 Then
            Me.cboFourWeeks.SelectedIndex = 2
        End If

        ' The staging monthly list also takes the value directly, so 2 selects index 2 here.
        Me.cboMonthly.SelectedIndex = CInt(larsObj.MonthlyPostponement)

        ' Set up Employee Join Pay Period Postponement

        Me.radEJPayPeriodPostponement.Checked = True

        ' The employee-join lists use the same mappings as the new-employee lists above, so both
        ' sets show the same positions for the same stored values.
        If larsObj.WeeklyPostponement = 11 Then
            Me.cboEJWeekly.SelectedIndex = larsObj.WeeklyPostponement - 1
        Else
            Me.cboEJWeekly.SelectedIndex = CInt(larsObj.WeeklyPostponement)
        End If

        If larsObj.TwoWeeklyPostponement = 0 Then
            Me.cboEJ2Weekly.SelectedIndex = 0
        ElseIf larsObj.TwoWeeklyPostponement = 10 Then
            Me.cboEJ2Weekly.SelectedIndex = (larsObj.TwoWeeklyPostponement - 2) / 2
        Else
            Me.cboEJ2Weekly.SelectedIndex = larsObj.TwoWeeklyPostponement / 2
        End If

        If larsObj.FourWeeklyPostponement = 0 Then
            Me.cboEJ4Weekly.SelectedIndex = 0
        ElseIf larsObj.FourWeeklyPostponement = 8 Then
            Me.cboEJ4Weekly.SelectedIndex = (larsObj.FourWeeklyPostponement - 4) / 4
        Else
            Me.cboEJ4Weekly.SelectedIndex = larsObj.FourWeeklyPostponement / 4
        End If

        If larsObj.MonthlyPostponement = 2 Then
            Me.cboEJMonthly.SelectedIndex = larsObj.MonthlyPostponement - 1
        Else
            Me.cboEJMonthly.SelectedIndex = CInt(larsObj.MonthlyPostponement)
        End If

        ' The four month text boxes are shown in the display colour style.
        ShowControlColourTextBox(Me.txtMth3, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(Me.txtMth6, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(Me.txtMth9, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourTextBox(Me.txtMth12, qgControlTypeEnum.qgControlTypedisplay)


        larsLUPayFrequencys = New clsLUPayFrequencys
        blnResult = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(larsObj.FKLUPayFrequency), larsLUPayFrequencys)
        If blnResult Then
            ' The pay frequency name is compared in upper case. QUARTERLY enables the group and
            ' leaves every month date field as it is; HALF-YEARLY disables the month 3 and 9
            ' fields; ANNUAL disables months 3, 6 and 9; any other frequency disables all eight
            ' date fields and the whole group. If the frequency record is not found, nothing here
            ' changes.
            Select Case UCase(larsLUPayFrequencys(1).PayFrequency)
                Case Is = "QUARTERLY"
                    Me.grpOtherPayFreq.Enabled = True
                Case Is = "HALF-YEARLY"

                    Me.mecMth3PayslipDate.Enabled = False
                    Me.mecMth3PayPeriodEnd.Enabled = False

                    Me.mecMth9PayslipDate.Enabled = False
                    Me.mecMth9PayPeriodEnd.Enabled = False

                    Me.grpOtherPayFreq.Enabled = True
                Case Is = "ANNUAL"
                    Me.mecMth3PayslipDate.Enabled = False
                    Me.mecMth3PayPeriodEnd.Enabled = False
                    Me.mecMth6PayslipDate.Enabled = False
                    Me.mecMth6PayPeriodEnd.Enabled = False
                    Me.mecMth9PayslipDate.Enabled = False
                    Me.mecMth9PayPeriodEnd.Enabled = False
                    Me.grpOtherPayFreq.Enabled = True
                Case Else
                    Me.mecMth3PayslipDate.Enabled = False
                    Me.mecMth3PayPeriodEnd.Enabled = False
                    Me.mecMth6PayslipDate.Enabled = False
                    Me.mecMth6PayPeriodEnd.Enabled = False
                    Me.mecMth9PayslipDate.Enabled = False
                    Me.mecMth9PayPeriodEnd.Enabled = False
                    Me.mecMth12PayslipDate.Enabled = False
                    Me.mecMth12PayPeriodEnd.Enabled = False
                    Me.grpOtherPayFreq.Enabled = False
            End Select
        End If

        Me.mecStagingDate.Enabled = True

        ' The apprentice levy allowance is written as 15000 in two-decimal form, giving
        ' "15000.00".
        Me.txtApprenticeLevyAllowance.Text = Format(15000, "################0.00")

        ' E-mail defaults are set by a separate routine.
        SetDefaultCompanyEmailValues()

        Me.chkSynchroniseWithPortal.Checked = False

        ' The portal release, payslip type and access combos all start on their first entry.
        Me.cboReleaseP45ToEmployee.SelectedIndex = 0
        Me.cboReleaseP60ToEmployee.SelectedIndex = 0
        Me.cboReleasePayslipToEmployee.SelectedIndex = 0

        Me.cboPrintablePayslipType.SelectedIndex = 0

        Me.cboEmployeeAccessLevel.SelectedIndex = 0
        Me.cboCompanyPortalAccess.SelectedIndex = 0

        Me.cboAllowCompanyToSetRemittancePaid.SelectedIndex = 0


        ' References to the period lists and entries are released before Populated is set and True
        ' is returned.
        larsPeriodWeeks = Nothing
        larsPeriodMonths = Nothing
        lobjCompanyWeek = Nothing
        lobjCompanyMonth = Nothing
        Me.Populated = True
        SetDefaultValues = True

        Exit Function

' Any runtime error ends up here. A source of "NORSAVEL" (in any case) is replaced with this
' method's name, and the error is raised again to the caller. Populated stays False in that case.
Err_Handler:

        Dim lobjErr As ErrObject = Err()
        If UCase(lobjErr.Source) = "NORSAVEL" Then
            lobjErr.Source = "frmCompany.SetDefaultValues"
        End If
        lobjErr.Raise(Err.Number, lobjErr.Source, Err.Description)
        lobjErr = Nothing

        Exit Function

    End Function

End Class
