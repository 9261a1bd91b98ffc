' Copies the company maintenance form's controls into a company object: text boxes are trimmed,
' check boxes and option buttons become flags or small codes, and combo selections become the IDs
' of their DataItem entries. Along the way it also has effects outside the object. It may
' repopulate the main form's tree, save changed recovery and compensation amounts to the current
' company's EOY totals row, run employee updates when two settings are switched on, and record new
' and original PRP settings in form fields. The final step adds insert-mode defaults or a
' modification time, and any run-time error is raised again with a method-specific source. Option
' Strict Off lets the many assignments of control text to numeric or date properties convert
' implicitly, so text that cannot convert raises a run-time error.
Option Strict Off
Option Explicit On

Imports GalneRen.AutoEnrolment
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills robjCompany in place and returns True once the whole With block has run; any run-time
    ''' error jumps to ErrorHandler, which raises it again, so callers never receive False.
    ''' Properties assigned before a failing step stay on the object, and database or tree updates
    ''' already made are not undone. The section, payment method, pay frequency and NI code letter
    ''' combos are indexed through SelectedIndex with no -1 check, so each needs a selection before
    ''' this is called or Items(-1) raises an error.
    ''' </summary>
    Private Function CopyControlsToCompanyObject(ByRef robjCompany As VELRERIX.clsCompany) As Boolean

        Dim intOldValue As Integer
        Dim intresult As Integer
        Dim objEOYTotals As VELRERIX.clsEoytotals
        Dim bUpdate As Boolean
        Dim bValue As Boolean
        Dim objReports As New VELRERIX.clsReports
        Dim objTaxDistrict As VELRERIX.clsTaxDistrict
        Dim objTaxDistricts As VELRERIX.clsTaxDistricts

        Dim intLowValue As Integer
        Dim intHighValue As Integer
        Dim FoundItem As DataItem
        Dim dtmDateEffectiveKNow As Date
        Dim intReturnValue As Integer
        Dim objEmployee As BRASAVEL.clsEmployee
        Dim strStartTextName As String
        Dim strStartTextValue As String
        ' Starts as an empty string rather than Nothing so the Length test on the EOY totals
        ' message works when no field name has been appended.
        Dim strMessage As String = ""

        ' Routes every run-time error in the body, including failed CInt, CDbl or CDate
        ' conversions of blank or non-numeric text, to the handler at the end.
        On Error GoTo ErrorHandler

        With robjCompany

            ' In update mode the flag is set only if the trimmed name or the display-forenames
            ' setting differs from mobjCompany; in insert mode it is always set. This method only
            ' sets the flag and never clears it.
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                ' CheckState is 0 for unchecked, 1 for checked and 2 for indeterminate, so Abs
                ' then CBool turns 0 into False and both 1 and 2 into True before the comparison.
                ' This check runs before CompanyName is assigned below, which matters if
                ' mobjCompany and robjCompany are the same object.
                If (Not LTrim(RTrim(mobjCompany.CompanyName)) = LTrim(RTrim(txtCompanyName.Text))) Or (Not mobjCompany.DisplayForenames = CBool(System.Math.Abs(chkDisplay(0).CheckState))) Then
                    CompanyNameChanged = True
                End If
            Else
                CompanyNameChanged = True
            End If

            ' objReports is filled first so that IdentifyReportRecord can search it; the result
            ' comes back through intresult.
            SelectReportRecords(objReports)

            IdentifyReportRecord(15, objReports, intresult)

            ' A default payslip report; a selection in cboPayslipType further down replaces this
            ' value, so it survives only when that combo has no selection.
            .FKPayslipReport = intresult

            .CompanyName = LTrim(RTrim(txtCompanyName.Text))


            ' No -1 check here, so a form with no section selected fails at this line and the
            ' error is re-raised by the handler.
            FoundItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
            .FKSection = FoundItem.ID

            ' The bureau is optional; with no selection FKContactBureau keeps whatever value the
            ' object already held.
            If Not cboBureau.SelectedIndex = -1 Then
                FoundItem = CType(cboBureau.Items(cboBureau.SelectedIndex), DataItem)
                .FKContactBureau = FoundItem.ID

            End If
            ' LTrim(RTrim(...)) strips leading and trailing spaces, which is the same as Trim;
            ' other parts of this method use Trim directly.
            .Address1 = LTrim(RTrim(txtCompanyAddress1.Text))
            .Address2 = LTrim(RTrim(txtCompanyAddress2.Text))
            .Address3 = LTrim(RTrim(txtCompanyAddress3.Text))
            .Address4 = LTrim(RTrim(txtCompanyAddress4.Text))
            .Postcode = LTrim(RTrim(txtPostcode.Text))
            .Country = LTrim(RTrim(txtCountry.Text))
            .PhoneNumber = LTrim(RTrim(txtTelephoneNo.Text))
            .FaxNumber = LTrim(RTrim(txtFaxNo.Text))

            If chkDisplay(0).CheckState = CheckState.Checked Then
                .DisplayForenames = True
            Else
                .DisplayForenames = False
            End If

            ' A blank length is stored as -1 rather than 0; non-numeric text such as "abc" makes
            ' CInt raise an error.
            If LTrim(RTrim(txtStaffNumberLength.Text)) = "" Then
                .StaffNoLength = -1
            Else
                .StaffNoLength = CInt(txtStaffNumberLength.Text)
            End If

            If LTrim(RTrim(txtClientNumber.Text)) = "" Then
                .ClientNumber = ""
            Else
                .ClientNumber = LTrim(RTrim(txtClientNumber.Text))
                ' When the global client-code option is on and a client number was entered, the
                ' main form's tree is rebuilt with the new company name; this takes effect
                ' immediately, even if a later step in this method fails.
                If gobjGlobalData.CompanyClientCode Then
                    frmMain.PopulateTreeView(.CompanyName)
                End If
            End If

            ' The masked control's text is compared with DateEmpty() to detect an unfilled date,
            ' and DateNotDefined() is stored in its place; otherwise the text converts implicitly
            ' to the date property.
            If mecDateCessation.Text = DateEmpty() Then
                .CessationDate = DateNotDefined()
            Else
                .CessationDate = mecDateCessation.Text
            End If

            If Not txtLogo.Text = "" Then
                .LogoLocation = txtLogo.Text
            Else
                .LogoLocation = ""
            End If

            ' These two references are copied exactly as typed, without the trimming applied to
            ' most other text fields.
            .COTAXUTR = txtContractorUTR.Text
            .SAUTR = txtSAUTR.Text

            If chkUseForHMRCRepayments.Checked Then
                .UseBankForHMRCREpayments = True
            Else
                .UseBankForHMRCREpayments = False
            End If

            ' The allowance code is remapped from its current stored value. Ticked: 0, 1, 3 and 4
            ' become 1 and 2 stays 2. Unticked: 0, 1 and 4 become 0 and 2 or 3 become 3. So a
            ' stored 2 toggles to 3 and back, while other codes collapse to 1 or 0. A stored value
            ' outside 0 to 4 is left unchanged either way.
            If chkClaimEmpAllow.Checked Then
                Select Case .EmploymentAllowance
                    Case 0
                        .EmploymentAllowance = 1
                    Case 1
                        .EmploymentAllowance = 1
                    Case 2
                        .EmploymentAllowance = 2
                    Case 3
                        .EmploymentAllowance = 1
                    Case 4
                        .EmploymentAllowance = 1
                End Select
            Else
                Select Case .EmploymentAllowance
                    Case 0
                        .EmploymentAllowance = 0
                    Case 1
                        .EmploymentAllowance = 0
                    Case 2
                        .EmploymentAllowance = 3
                    Case 3
                        .EmploymentAllowance = 3
                    Case 4
                        .EmploymentAllowance = 0
                End Select
            End If

            ' When ticked, an existing status of 2 is kept and any other value becomes 1;
            ' unticking always resets it to 0.
            If chkApprenticeLevyClaimStatus.Checked Then
                If .enmApprenticeLevyClaimStatus = 2 Then
                    .enmApprenticeLevyClaimStatus = 2
                Else
                    .enmApprenticeLevyClaimStatus = 1
                End If
            Else
                .enmApprenticeLevyClaimStatus = 0
            End If

            ' A numeric entry is rounded to two decimals through Format before assignment, so
            ' "1234.5" becomes "1234.50" and "99.999" becomes "100.00"; the format has no
            ' thousands separator. Non-numeric text stores 0.
            If IsNumeric(Trim(txtApprenticeLevyAllowance.Text)) Then
                .ApprenticeLevyAllowance = Format(CDbl(txtApprenticeLevyAllowance.Text), "################0.00")
            Else
                .ApprenticeLevyAllowance = 0
            End If

            ' With no tax district selected, every TaxDistrict entity is loaded and the one
            ' described as "(None)" supplies the key. If the lookup fails or no such row exists,
            ' FKTaxDistrict is left as it was.
            If cboTaxDistrict.SelectedIndex = -1 Then
                objTaxDistricts = New VELRERIX.clsTaxDistricts
                If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.torteTecSelectObjects, objTaxDistricts) Then
                    For Each objTaxDistrict In objTaxDistricts.CollectionObj
                        ''find which tax district is "(None)"
                        If objTaxDistrict.Description = "(None)" Then
                            .FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                            Exit For
                        End If
                    Next
                End If
            Else
                FoundItem = CType(cboTaxDistrict.Items(cboTaxDistrict.SelectedIndex), DataItem)
                .FKTaxDistrict = FoundItem.ID
            End If

            ' CDbl raises an error on a blank box, so this field must hold a number.
            .GrossPayLimit = CDbl(LTrim(RTrim(txtGPLimit.Text)))
            .TaxRef = LTrim(RTrim(txtTaxDistrictRef.Text))
            ' The NI method is stored as the combo's position, so the order of its items must
            ' match the codes the object expects; no selection stores -1.
            .NICMethod = cboNIMethod.SelectedIndex

            If chkSmallEmployer.CheckState = CheckState.Checked Then
                .SERelief = True
            Else
                .SERelief = False
            End If

            If chkForiegnTaxDeduction.CheckState = CheckState.Checked Then
                .ForiegnTaxDeduction = True
            Else
                .ForiegnTaxDeduction = False
            End If

            If chkSplitPAYEScheme.CheckState = CheckState.Checked Then
                .SplitPAYEScheme = True
            Else
                .SplitPAYEScheme = False
            End If

            ' The office reference is built from the first, third, fourth and fifth parts with a
            ' literal "P" after the first part. For example, parts "123", "AB", "12345" and "6"
            ' give "123PAB123456". A blank first part stores an empty reference, whatever the
            ' other boxes hold.
            If Len(txtAccountsRef1.Text) > 0 Then
                .AccountOfficeRef = _
                txtAccountsRef1.Text & "P" & _
                txtAccountsRef3.Text & txtAccountsRef4.Text & _
                txtAccountsRef5.Text
            Else
                .AccountOfficeRef = ""
            End If

            ' Both ECON fields are cleared on every save, whatever they held before.
            .ECON = ""
            .ECONSuffix = ""

            ' Quarterly maps to 2, monthly to 1 and annual to 3; with none of the three selected
            ' the stored value is left unchanged.
            If optQuarterly.Checked Then
                .HMRCPayment = 2
            Else
                If optMonthly.Checked Then
                    .HMRCPayment = 1
                Else
                    If optAnnual.Checked Then
                        .HMRCPayment = 3
                    End If
                End If
            End If

            ' CLng converts the combo's displayed text, so it must be numeric; blank text raises
            ' an error.
            .AnnualTaxMonth = CLng(cboPaidTaxMonth.Text)

            ' Detects the flag being switched on by comparing the box with the object's value
            ' before the next block overwrites it. That order matters: moving this after the
            ' assignment would make the condition always false. The employee update uses the
            ' global current company's key, not a key read from robjCompany.
            If chkAllowTalmevikToAssessWorkers.Checked = True And .AllowTalmevikToAssessWorkers = False Then
                objEmployee = New BRASAVEL.clsEmployee
                objEmployee.ExecuteUpdateDateAEAssessWorkersTurnedOnByCompany(gobjGlobalData.CurrentCompany.PKCompany, intReturnValue)
            End If

            If chkAllowTalmevikToAssessWorkers.Checked Then
                .AllowTalmevikToAssessWorkers = True
            Else
                .AllowTalmevikToAssessWorkers = False
            End If

            ' A blank staging date clears the duty start, resets the anniversary to the fixed 1800
            ' literal and forces the assess-workers flag off, even if its box was ticked above.
            ' The box itself is also unticked so the form matches the object.
            If mecStagingDate.Text = DateEmpty() Then
                .DutyStart = DateNotDefined()
                .ThreeYearAnniversary = #1/1/1800#
                .AllowTalmevikToAssessWorkers = False
                chkAllowTalmevikToAssessWorkers.Checked = False
            Else
                .DutyStart = mecStagingDate.Text
                ' The anniversary candidate is the duty start plus three years, and it only moves
                ' forward. For example, if the stored anniversary is earlier than three years
                ' after the new start, it is raised to that date; a later stored anniversary is
                ' kept.
                dtmDateEffectiveKNow = DateAdd(DateInterval.Year, 3, .DutyStart)
                If .ThreeYearAnniversary < dtmDateEffectiveKNow Then
                    .ThreeYearAnniversary = dtmDateEffectiveKNow
                End If
            End If

            If chkProRataAgreement.CheckState = CheckState.Checked Then
                .ProRataAgreement = True
            Else
                .ProRataAgreement = False
            End If

            ' The stored flag is the inverse of the pay-period option button: choosing that button
            ' stores False, and any other choice stores True.
            If radStagingPayPeriodPostponement.Checked Then
                .DefineOwnPostponementOnStaging = False
            Else
                .DefineOwnPostponementOnStaging = True
            End If

            ''add the delay assessment date
            If mecDelayAssessmentDate.Text = DateEmpty() Then
                .DelayAssessmentDate = DateNotDefined()
            Else
                ' The entered date is stored one day earlier, so an entry of the 10th of a month
                ' is saved as the 9th; CDate raises an error on text that is not a date.
                .DelayAssessmentDate = DateAdd(DateInterval.Day, -1, CDate(mecDelayAssessmentDate.Text))
            End If

            ' All postponement and PRP settings inside this block are copied only when
            ' assess-workers is on. When it is off, those object properties and the PRP tracking
            ' fields keep their previous values.
            If .AllowTalmevikToAssessWorkers Then
                ' Only in update mode are the four module-level EJ difference fields passed to
                ' ReturnEJDifference, before the postponement values are replaced.
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    ReturnEJDifference(mintMonthlyEJDifference, _
                           mintWeeklyEJDifference, _
                           mintTwoWeeklyEJDifference, _
                           mintFourWeeklyEJDifference)
                End If
                ' Each postponement combo follows the same rule: blank text stores 0, otherwise
                ' the selected DataItem's ID. Text that is not blank while SelectedIndex is -1
                ' makes Items(-1) raise an error.
                If cboWeeks.Text = "" Then
                    .WeeklyPostponement = 0
                Else
                    FoundItem = CType(cboWeeks.Items(cboWeeks.SelectedIndex), DataItem)
                    .WeeklyPostponement = FoundItem.ID
                End If

                If cboTwoWeeks.Text = "" Then
                    .TwoWeeklyPostponement = 0
                Else
                    FoundItem = CType(cboTwoWeeks.Items(cboTwoWeeks.SelectedIndex), DataItem)
                    .TwoWeeklyPostponement = FoundItem.ID
                End If

                If cboFourWeeks.Text = "" Then
                    .FourWeeklyPostponement = 0
                Else
                    FoundItem = CType(cboFourWeeks.Items(cboFourWeeks.SelectedIndex), DataItem)
                    .FourWeeklyPostponement = FoundItem.ID
                End If


                If cboMonthly.Text = "" Then
                    .MonthlyPostponement = 0
                Else
                    FoundItem = CType(cboMonthly.Items(cboMonthly.SelectedIndex), DataItem)
                    .MonthlyPostponement = FoundItem.ID
                End If
                If cboNewEmpWeekly.Text = "" Then
                    .WeeklyPostponementNewEmp = 0
                Else
                    FoundItem = CType(cboNewEmpWeekly.Items(cboNewEmpWeekly.SelectedIndex), DataItem)
                    .WeeklyPostponementNewEmp = FoundItem.ID
                End If

                If cboNewEmp2Weekly.Text = "" Then
                    .TwoWeeklyPostponementNewEmp = 0
                Else
                    FoundItem = CType(cboNewEmp2Weekly.Items(cboNewEmp2Weekly.SelectedIndex), DataItem)
                    .TwoWeeklyPostponementNewEmp = FoundItem.ID
                End If

                If cboNewEmp4Weekly.Text = "" Then
                    .FourWeeklyPostponementNewEmp = 0
                Else
                    FoundItem = CType(cboNewEmp4Weekly.Items(cboNewEmp4Weekly.SelectedIndex), DataItem)
                    .FourWeeklyPostponementNewEmp = FoundItem.ID
                End If

                If cboNewEmpMonthly.Text = "" Then
                    .MonthlyPostponementNewEmp = 0
                Else
                    FoundItem = CType(cboNewEmpMonthly.Items(cboNewEmpMonthly.SelectedIndex), DataItem)
                    .MonthlyPostponementNewEmp = FoundItem.ID
                End If
                ' The own-postponement option button for new employees maps directly to the
                ' whole-month flag: checked gives True, otherwise False.
                If radNewEmpOwnPostponement.Checked Then
                    .WholeMonthPostponementOnNewEmp = True
                Else
                    .WholeMonthPostponementOnNewEmp = False
                End If

                If cboNewEmpPostponeAssess.Text = "" Then
                    .PostponeAllNewEmps = 0
                Else
                    FoundItem = CType( _
                        cboNewEmpPostponeAssess.Items( _
                        cboNewEmpPostponeAssess.SelectedIndex), DataItem)
                    .PostponeAllNewEmps = FoundItem.ID
                End If
                If cboEJWeekly.Text = "" Then
                    .WeeklyPostponementEJ = 0
                Else
                    FoundItem = CType(cboEJWeekly.Items(cboEJWeekly.SelectedIndex), DataItem)
                    .WeeklyPostponementEJ = FoundItem.ID
                End If

                If cboEJ2Weekly.Text = "" Then
                    .TwoWeeklyPostponementEJ = 0
                Else
                    FoundItem = CType(cboEJ2Weekly.Items(cboEJ2Weekly.SelectedIndex), DataItem)
                    .TwoWeeklyPostponementEJ = FoundItem.ID
                End If

                If cboEJ4Weekly.Text = "" Then
                    .FourWeeklyPostponementEJ = 0
                Else
                    FoundItem = CType(cboEJ4Weekly.Items(cboEJ4Weekly.SelectedIndex), DataItem)
                    .FourWeeklyPostponementEJ = FoundItem.ID
                End If

                If cboEJMonthly.Text = "" Then
                    .MonthlyPostponementEJ = 0
                Else
                    FoundItem = CType(cboEJMonthly.Items(cboEJMonthly.SelectedIndex), DataItem)
                    .MonthlyPostponementEJ = FoundItem.ID
                End If
                ' Same mapping for eligible jobholders: the own-postponement button sets the
                ' whole-month flag.
                If radEJOwnPostponement.Checked Then
                    .WholeMonthPostponementOnEJ = True
                Else
                    .WholeMonthPostponementOnEJ = False
                End If


                If cboEJPostponeAssess.Text = "" Then
                    .PostponeAllEJs = 0
                Else
                    FoundItem = CType( _
                        cboEJPostponeAssess.Items( _
                        cboEJPostponeAssess.SelectedIndex), DataItem)
                    .PostponeAllEJs = FoundItem.ID
                End If

                If chkPostponeOnStaging.Checked Then
                    .PostponeAssessonStaging = True
                Else
                    .PostponeAssessonStaging = False
                End If

                If chkPostponeOnNewEmployment.Checked Then
                    .PostponeNewEmployees = True
                Else
                    .PostponeNewEmployees = False
                End If


                If chkEnableEJPostponement.Checked Then
                    .EnableEJPostponement = True
                Else
                    .EnableEJPostponement = False
                End If

                ' If neither alignment button is checked, the new PRP type field keeps its
                ' previous value.
                If radAlignPayPeriodEnd.Checked Then
                    mintPayPeriodPRPTypeNew = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod
                Else
                    If radAlignPayslipDate.Checked Then
                        mintPayPeriodPRPTypeNew = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate
                    End If
                End If

                ' The new choice is captured from the form, and the original values are read from
                ' the object here. The reads must come before the block below overwrites
                ' PRPalignedToTaxperiod and enmPayPeriodPRPType, or the original and new values
                ' would be identical.
                mblnPRPAlignTaxPeriodNew = radPRPAlignTaxPeriod.Checked
                mblnPRPAlignTaxPeriodOriginal = .PRPalignedToTaxperiod
                mintPayPeriodPRPTypeOriginal = .enmPayPeriodPRPType


            End If

            ' Deducting from net stores 2 and including in gross stores 1; with neither option
            ' checked the previous value stays.
            If optDeductPensionFromNet.Checked Then
                .enmNetToGrossPensionOperation = 2
            Else
                If optIncludePensionInGross.Checked Then
                    .enmNetToGrossPensionOperation = 1
                End If
            End If

            ' Aligning to the tax period sets the flag True and leaves the PRP type alone.
            ' Aligning to the relevant pay period sets it False and picks type 1 for pay period
            ' end or 0 for payslip date.
            If radPRPAlignTaxPeriod.Checked Then
                .PRPalignedToTaxperiod = True
            Else
                If radPRPAlignRelevantPayPeriod.Checked Then
                    .PRPalignedToTaxperiod = False
                    If radAlignPayPeriodEnd.Checked Then
                        .enmPayPeriodPRPType = 1
                    Else
                        If radAlignPayslipDate.Checked Then
                            .enmPayPeriodPRPType = 0
                        End If
                    End If
                End If
            End If

            ' The format is tested by its displayed text, before the index default below is
            ' applied. So with no selection the number goes to AutoPayCustomerNumber.
            If cboBACSFileFormat.Text = "Apacs 18" Then
                '' this field for Apacs 18 only stores capital letters

                .SubmissionSerialNo = UCase(Trim(txtAutopayCustomerNumber.Text))
            Else
                .AutoPayCustomerNumber = Trim(txtAutopayCustomerNumber.Text)

            End If

            ' With no format selected, the second list entry is selected on the form itself before
            ' its ID is read.
            If cboBACSFileFormat.SelectedIndex = -1 Then cboBACSFileFormat.SelectedIndex = 1

            FoundItem = CType(cboBACSFileFormat.Items(cboBACSFileFormat.SelectedIndex), DataItem)
            .FKLUBACSFileFormat = FoundItem.ID

            ' The reference goes to one of three properties chosen by the format text: the first
            ' two names use the autopay reference box for APACSBACSNumber, the next two use the
            ' separate BACS reference box, and all others store AutoPayRef.
            If cboBACSFileFormat.Text = "Apacs 18" Or cboBACSFileFormat.Text = "Northern Bank" Then
                .APACSBACSNumber = LTrim(RTrim(txtAutopayReference.Text))
            ElseIf cboBACSFileFormat.Text = "SEB" Or cboBACSFileFormat.Text = "Lloyds Online Commercial Banking" Then
                .BACSReference = LTrim(RTrim(txtBACSReference.Text))
            Else
                .AutoPayRef = LTrim(RTrim(txtAutopayReference.Text))
            End If

            ' A blank rounding box stores 0; other text is converted with CDbl and raises an error
            ' if it is not numeric.
            If Trim(txtRounding.Text) = "" Then
                .Rounding = 0
            Else
                .Rounding = CDbl(Trim(txtRounding.Text))
            End If

            objEOYTotals = New VELRERIX.clsEoytotals

            ' Loads the EOY totals for the global current company. All eight amounts below are
            ' read from and written to the first item only. If the lookup fails, the whole block
            ' is skipped and the recovery boxes have no effect.
            If gobjVELRERIX.TorteTecSelectEntityByFK( _
                "EOYTotal", _
                "Company", _
                gobjGlobalData.CurrentCompany.PKCompany, _
                objEOYTotals) Then
                ' Each amount is considered only when its trimmed text is not exactly "0.00". An
                ' amount already above zero is kept and its name is added to the message;
                ' otherwise the typed value is stored and a save is flagged. Text such as "0"
                ' passes the test and stores 0, while a blank box makes CDbl raise an error.
                If Not Trim(txtSMPRec.Text) = "0.00" Then
                    If objEOYTotals.Item(1).SMPRecovery > 0 Then
                        strMessage = "SMP Recovery, "
                    Else
                        objEOYTotals.Item(1).SMPRecovery = CDbl(Trim(txtSMPRec.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtSAPRec.Text) = "0.00" Then
                    If objEOYTotals.Item(1).SAPRecovery > 0 Then
                        strMessage &= "SAP Recovery, "
                    Else
                        objEOYTotals.Item(1).SAPRecovery = CDbl(Trim(txtSAPRec.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtOSPPRec.Text) = "0.00" Then
                    If objEOYTotals.Item(1).OSPPRecovery > 0 Then
                        strMessage &= "OSPP Recovery, "
                    Else
                        objEOYTotals.Item(1).OSPPRecovery = CDbl(Trim(txtOSPPRec.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtASPPRec.Text) = "0.00" Then
                    If objEOYTotals.Item(1).ASPPRecovery > 0 Then
                        strMessage &= "ASPP Recovery, "
                    Else
                        objEOYTotals.Item(1).ASPPRecovery = CDbl(Trim(txtASPPRec.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtSAPComp.Text) = "0.00" Then
                    If objEOYTotals.Item(1).SAPNIComp > 0 Then
                        strMessage &= "SAP NI Compensation, "
                    Else
                        objEOYTotals.Item(1).SAPNIComp = CDbl(Trim(txtSAPComp.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtSMPComp.Text) = "0.00" Then
                    If objEOYTotals.Item(1).SMPNIComp > 0 Then
                        strMessage &= "SMP NI Compensation, "
                    Else
                        objEOYTotals.Item(1).SMPNIComp = CDbl(Trim(txtSMPComp.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtASPPComp.Text) = "0.00" Then
                    If objEOYTotals.Item(1).ASPPCompensation > 0 Then
                        strMessage &= "ASPP NI Compensation, "
                    Else
                        objEOYTotals.Item(1).ASPPCompensation = CDbl(Trim(txtASPPComp.Text))
                        bUpdate = True
                    End If
                End If

                If Not Trim(txtOSPPComp.Text) = "0.00" Then
                    If objEOYTotals.Item(1).OSPPCompensation > 0 Then
                        strMessage &= "OSPP NI Compensation, "
                    Else
                        objEOYTotals.Item(1).OSPPCompensation = CDbl(Trim(txtOSPPComp.Text))
                        bUpdate = True
                    End If
                End If
                ' Drops the trailing comma and space left by the last appended name, so "SMP
                ' Recovery, SAP Recovery, " becomes "SMP Recovery, SAP Recovery". The message only
                ' informs the user; the other amounts are still saved.
                If strMessage.Length > 0 Then
                    strMessage = "Data already entered in EOY Totals for " _
                    & strMessage.Substring(0, strMessage.Length - 2)
                    DisplayValidationMessage(strMessage)
                End If
                ' The row is written only if at least one amount changed. A row whose portal
                ' status is Sent is first moved to SendAndUpdate.
                If bUpdate Then
                    If objEOYTotals.Item(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        objEOYTotals.Item(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                    bValue = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals.Item(1))
                End If
            End If

            ''ensure if zero entered, that zeroes are stored rather than null values
            If txtApprenticeLevyOverride.Text = "" Then
                ' A blank override stores 0. Other text is converted implicitly by the property
                ' assignment and raises an error if it is not numeric.
                .ApprenticeLevyOverride = 0
            Else
                .ApprenticeLevyOverride = txtApprenticeLevyOverride.Text
            End If

            If txtApprenticeLevyAllowanceOverride.Text = "" Then
                .ApprenticeLevyAllowanceOverride = 0
            Else
                .ApprenticeLevyAllowanceOverride = txtApprenticeLevyAllowanceOverride.Text
            End If


            If chkPayEmpNoHours.CheckState = CheckState.Checked Then
                .PayifNoHours = True
            Else
                .PayifNoHours = False
            End If

            If chkSalaried.CheckState = CheckState.Checked Then
                .Salaried = True
            Else
                .Salaried = False
            End If

            If chkExcludeOnHold.CheckState = CheckState.Checked Then
                .ExcludeOnHold = True
            Else
                .ExcludeOnHold = False
            End If

            If chkShowBACSHeader.CheckState = CheckState.Checked Then
                .ShowBACSHeader = True
            Else
                .ShowBACSHeader = False
            End If

            If chkChapsAdvice.CheckState = CheckState.Checked Then
                .CHAPSAdviceIndicator = True
            Else
                .CHAPSAdviceIndicator = False
            End If

            If chkBACSTEL.CheckState = CheckState.Checked Then
                .BACSTELIP = True
            Else
                .BACSTELIP = False
            End If

            ' CDbl raises an error on a blank or non-numeric percentage.
            .HolidayGPPer = CDbl(txtHolidayGPPer.Text)

            If chkDisableHolCredWarning.CheckState = CheckState.Checked Then
                .DisableHolCreditWarning = True
            Else
                .DisableHolCreditWarning = False
            End If

            ' Normal maps to 0, employee to 1 and pension to 2; with none checked the scheme type
            ' is unchanged.
            If optSchemeTypeNormal.Checked Then
                .SchemeType = 0
            Else
                If optSchemeTypeEmployee.Checked Then
                    .SchemeType = 1
                Else
                    If optSchemeTypePension.Checked Then
                        .SchemeType = 2
                    End If
                End If
            End If


            ' Select Case True takes the first option that is checked; if none is,
            ' BasicPayAdjustment keeps its value.
            Select Case True
                Case optBasicPayAdjustmentStat.Checked
                    .BasicPayAdjustment = 0
                Case optBasicPayAdjustmentNoPay.Checked
                    .BasicPayAdjustment = 1
                Case optBasicPayAdjustmentPayAsEntered.Checked
                    .BasicPayAdjustment = 2
            End Select

            If txtCMECRef.Text = "" Then
                .CMECReference = ""
            Else
                .CMECReference = txtCMECRef.Text
            End If

            ''reversed logic
            If radCSV.Checked Then
                ' With the CSV option set the flag is False; any other selection gives True.
                .DEOFormat = False
            Else
                .DEOFormat = True
            End If

            If chkAcceptDates.CheckState = CheckState.Checked Then
                .PayPeriodsAccepted = True
            Else
                .PayPeriodsAccepted = False
            End If

            If chkSinglePayslip.CheckState = CheckState.Checked Then
                .SinglePayslipPerPage = True
            Else
                .SinglePayslipPerPage = False
            End If

            If chkForenamesOnPayslip.CheckState = CheckState.Checked Then
                .ForenamesOnPayslip = True
            Else
                .ForenamesOnPayslip = False
            End If

            If chkShowPayMethod.CheckState = CheckState.Checked Then
                .ShowPayMethod = True
            Else
                .ShowPayMethod = False
            End If

            If chkPrintZeroNetPay.CheckState = CheckState.Checked Then
                .PrintZeroNetPay = True
            Else
                .PrintZeroNetPay = False
            End If

            If chkPayslipBoxes.CheckState = CheckState.Checked Then
                .PrintSecurityPayslipBoxes = True
            Else
                .PrintSecurityPayslipBoxes = False
            End If


            If chkShowHolidayPay.CheckState = CheckState.Checked Then
                .ShowHolidayPay = True
            Else
                .ShowHolidayPay = False
            End If

            If chkMasterMailerBoxes.CheckState = CheckState.Checked Then
                .PrintBoxesOnMasterMailer = True
            Else
                .PrintBoxesOnMasterMailer = False
            End If

            If chkShowHolidayCredits.CheckState = CheckState.Checked Then
                .ShowHolidayCredits = True
            Else
                .ShowHolidayCredits = False
            End If

            If chkShowERNI.CheckState = CheckState.Checked Then
                .ShowERNI = True
            Else
                .ShowERNI = False
            End If

            If chkIncStatPayinHolCredits.CheckState = CheckState.Checked Then
                .HolCreditsIncStatPayments = True
            Else
                .HolCreditsIncStatPayments = False
            End If

            If chkShowEmployersPension.CheckState = CheckState.Checked Then
                .ShowEmployersPension = True
            Else
                .ShowEmployersPension = False
            End If

            If chkPrintSalutation.CheckState = CheckState.Checked Then
                .PrintSalutation = True
            Else
                .PrintSalutation = False
            End If

            If chkSuppressTitles.CheckState = CheckState.Checked Then
                .SuppressTitles = True
            Else
                .SuppressTitles = False
            End If

            If chkShowAddressOnPayrollLabels.CheckState = CheckState.Checked Then
                .ShowAddressOnPayrollLabels = True
            Else
                .ShowAddressOnPayrollLabels = False
            End If

            If chkShowERNIOnCalcAudit.CheckState = CheckState.Checked Then
                .ShowErsNIEarnOnCalcAudit = True
            Else
                .ShowErsNIEarnOnCalcAudit = False
            End If


            If chkPayDirect.CheckState = CheckState.Checked Then
                .PayDirect = True
            Else
                .PayDirect = False
            End If

            If chkOnePageCalcAuditReport.CheckState = CheckState.Checked Then
                .OnePageCalcAuditReport = True
            Else
                .OnePageCalcAuditReport = False
            End If

            If chkTotalLinesOnUmbrella.CheckState = CheckState.Checked Then
                .TotalLinesOnUmbrella = True
            Else
                .TotalLinesOnUmbrella = False
            End If

            If chkAllowHolAccRelease.CheckState = CheckState.Checked Then
                .AllowHolAccRelease = True
            Else
                .AllowHolAccRelease = False
            End If

            ' The other-reports check box array is read by position: index 0 page-throws sections,
            ' and indexes 1 to 4 set the P11, title shading and two reminder options below.
            If chkOtherReports(0).CheckState = CheckState.Checked Then
                .PageThrowSections = True
            Else
                .PageThrowSections = False
            End If

            If chkWindowedOHPZ1.CheckState = CheckState.Checked Then
                .WindowedOHPZ1 = True
            Else
                .WindowedOHPZ1 = False
            End If

            If chkOtherReports(1).CheckState = CheckState.Checked Then
                .SupressSupercededP11 = True
            Else
                .SupressSupercededP11 = False
            End If

            If chkOtherReports(2).CheckState = CheckState.Checked Then
                .SuppressTitleShading = True
            Else
                .SuppressTitleShading = False
            End If

            ' show employee costs on IR20 reminder
            If chkOtherReports(3).CheckState = CheckState.Checked Then
                .ShowEeCostIRRem = True
            Else
                .ShowEeCostIRRem = False
            End If


            If chkOtherReports(4).CheckState = CheckState.Checked Then
                .YTDIRRem = True
            Else
                .YTDIRRem = False
            End If


            If chkThreePartP45.CheckState = CheckState.Checked Then
                .ThreePartP45Stat = True
            Else
                .ThreePartP45Stat = False
            End If

            If chkCalcAudit.CheckState = CheckState.Checked Then
                .CalcAuditNINetRebate = True
            Else
                .CalcAuditNINetRebate = False
            End If

            ' Replaces the default payslip report found from objReports near the top, but only
            ' when a payslip type is selected.
            If Not cboPayslipType.SelectedIndex = -1 Then
                FoundItem = CType(cboPayslipType.Items(cboPayslipType.SelectedIndex), DataItem)
                .FKPayslipReport = FoundItem.ID
            End If

            .EmailAddress = Trim(txtEmailAddress.Text)
            .EmailPassword = Trim(txtEmailPassword.Text)


            .EmailLoginName = Trim(txtEmailOptionsLoginName.Text)
            .EmailLoginPassword = Trim(txtEmailOptionsLoginPassword.Text)
            .EmailSenderName = Trim(txtEmailOptionsSenderName.Text)
            .EmailSenderAddress = Trim(txtEmailOptionsSenderAddress.Text)

            ' A blank or non-numeric port stores 0; otherwise the trimmed text converts
            ' implicitly, so "587" becomes 587.
            If Trim(txtEmailOptionsSMTPPortNo.Text) = "" Then
                .EmailSmtpPortNo = 0
            Else
                If IsNumeric(Trim(txtEmailOptionsSMTPPortNo.Text)) Then
                    .EmailSmtpPortNo = Trim(txtEmailOptionsSMTPPortNo.Text)
                Else
                    .EmailSmtpPortNo = 0
                End If

            End If

            .EmailSmtpServer = Trim(txtEmailOptionsSMTPServer.Text)
            .EmailSmtpSSL = chkEmailOptionsUseSSL.Checked
            ' No delivery method selected stores 0 rather than leaving the previous value.
            If Not cboEmailOptionsDistributionType.SelectedIndex = -1 Then
                FoundItem = CType(cboEmailOptionsDistributionType.Items(cboEmailOptionsDistributionType.SelectedIndex), DataItem)
                .EmailDeliveryMethodEnum = FoundItem.ID
            Else
                .EmailDeliveryMethodEnum = 0
            End If

            .CompaniesHouseNumber = txtCoHouseReference.Text
            .MiraRexLetterCode = txtPensionRegLetterCode.Text


            .QuarterlyRptText = txtQuarterlyTaxText.Text

            If chkEncrypt.CheckState = CheckState.Checked Then
                .Encryptemail = True
            Else
                .Encryptemail = False
            End If

            If chkSuppressAddressOPHZ.CheckState = CheckState.Checked Then
                .SuppressAddressOPHZ = True
            Else
                .SuppressAddressOPHZ = False
            End If

            If chkEmailPayslip.CheckState = CheckState.Checked Then
                .EmailPayslipToEmp = True
            Else
                .EmailPayslipToEmp = False
            End If


            ' Only bureau or specialist users can keep a parallel run. It stores the fixed 1800
            ' literal as the go-live date, while every other path stamps the go-live date with the
            ' current time.
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                If chkParallelRun.CheckState = CheckState.Checked Then
                    .ParallelRun = True
                    .GoLiveDate = #1/1/1800#
                Else
                    .ParallelRun = False
                    .GoLiveDate = Now
                End If
            Else
                .ParallelRun = False
                .GoLiveDate = Now
            End If

            ' Runs after the block above and overrides it: when the configuration has a client
            ' code set, the parallel run is switched off and go-live is set to now whatever the
            ' user type or check box.
            If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                .ParallelRun = False
                .GoLiveDate = Now
            End If

            ' One-way setting: ticking stores True, but unticking leaves the existing value rather
            ' than clearing it.
            If chkRTIOnBoarded.CheckState = CheckState.Checked Then
                .RTIOnboarded = True
            End If

            If chkBacsReport.CheckState = CheckState.Checked Then
                .BacsReportIncOpenedEmp = True
            Else
                .BacsReportIncOpenedEmp = False
            End If


            ' All GL code settings are reset to blank and -1 before the list is parsed below. This
            ' way a segment removed from the list ends up as -1 instead of keeping an old position
            ' or length.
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

            .SenderId = Trim(txtSenderID.Text)
            .AuthenicationValue = Trim(txtPassword.Text)

            ' For the FBI register
            If chkFBIRegistered.CheckState = CheckState.Checked Then
                .FBI2Registered = True
            Else
                .FBI2Registered = False
            End If

            ' Detects RTI being switched on by testing the object's old value before the next
            ' block overwrites it. Only that transition runs the irregular-payment update for the
            ' current company.
            If chkRTIEnabled.CheckState = CheckState.Checked And Not .RTIEnabled Then
                bValue = gobjVELRERIX.TorteTecUpdateEmployeeIrregularPayment(gobjGlobalData.CurrentCompany.PKCompany)
            End If

            If chkRTIEnabled.CheckState = CheckState.Checked Then
                .RTIEnabled = True
            Else
                .RTIEnabled = False
            End If

            '' Temporary relaxation of EPS reporting.
            If chkMicroEmployerTempRelaxation.CheckState = CheckState.Checked Then
                .MicroEmployerTempRelaxation = True
            Else
                .MicroEmployerTempRelaxation = False
            End If

            ' Each list entry is a segment name, a tab, then a length; the entry's position in the
            ' list becomes the segment position. For example, "Department " plus tab plus "4" at
            ' index 2 gives position 2 and length 4. Entries without a tab are skipped, and an
            ' unmatched name leaves that segment at -1.
            If lstGLCodeFormat.Items.Count > 0 Then
                .CompanyGLCode = txtCompanyGLCode.Text
                For intLowValue = 0 To lstGLCodeFormat.Items.Count - 1
                    strStartTextValue = GetItemStringNET( _
                        lstGLCodeFormat, _
                        intLowValue)
                    intHighValue = InStr(1, strStartTextValue, vbTab)
                    If intHighValue > 0 Then
                        strStartTextName = LeftString(strStartTextValue, intHighValue - 1)
                        ' The text after the tab must be numeric or CInt raises an error.
                        intOldValue = CInt(Mid(strStartTextValue, intHighValue + 1))

                        ' Names are matched with their trailing spaces exactly, padded to 11
                        ' characters, so the list entries must use the same padding to be
                        ' recognised.
                        Select Case strStartTextName
                            Case "Company    "
                                .GLCodeCompanyPosition = intLowValue
                                .GLCodeCompanyLength = intOldValue
                            Case "Division   "
                                .GLCodeDivisionPosition = intLowValue
                                .GLCodeDivisionLength = intOldValue
                            Case "Department "
                                .GLCodeDepartmentPosition = intLowValue
                                .GLCodeDepartmentLength = intOldValue
                            Case "Location   "
                                .GLCodeLocationPosition = intLowValue
                                .GLCodeLocationLength = intOldValue
                            Case "Element    "
                                .GLCodeEventPosition = intLowValue
                                .GLCodeEventLength = intOldValue
                        End Select
                    End If
                Next
            End If

            ' is this a GALRALIA generated company
            If txtGalraliaCompanyDatabaseID.Text = "" Then
                ' A blank ID is stored as -1; any other text must convert with CInt.
                .GALRALIACompanyDatabaseID = -1
            Else
                .GALRALIACompanyDatabaseID = CInt(txtGalraliaCompanyDatabaseID.Text)
            End If

            .UserDefinedLabel1 = Trim(txtUserDefinedLabel1.Text)
            .UserDefinedLabel2 = Trim(txtUserDefinedLabel2.Text)
            .UserDefinedLabel3 = Trim(txtUserDefinedLabel3.Text)
            .UserDefinedLabel4 = Trim(txtUserDefinedLabel4.Text)
            .UserDefinedLabel5 = Trim(txtUserDefinedLabel5.Text)

            .CoRegNo = Trim(txtCoRegNo.Text)
            .VATNo = Trim(txtVATNo.Text)
            .AccountNo = Trim(txtAccountNo.Text)

            If chkPrePrinted.CheckState = CheckState.Checked Then
                .PrePrintedStationary = True
            Else
                .PrePrintedStationary = False
            End If

            If chkNonDisclosure.CheckState = CheckState.Checked Then
                .NonDisclosure = True
            Else
                .NonDisclosure = False
            End If


            ' A blank box stores 1 as the next invoice number; the line count and start row below
            ' use -1 for blank instead.
            If Trim(txtNextInvoiceNumber.Text) = "" Then
                .NextInvoiceNo = 1
            Else
                .NextInvoiceNo = CInt(txtNextInvoiceNumber.Text)
            End If

            .PaymentTerms = Trim(txtPaymentTerms.Text)

            .InvoiceTemplate = Trim(txtInvoiceTemplate.Text)

            .InvoiceSchedule = Trim(txtInvoiceScheduleTemplate.Text)

            .InvoiceFolder = Trim(txtInvoiceFolder.Text)

            If Trim(txtInvoiceLines.Text) = "" Then
                .InvoiceLines = -1
            Else
                .InvoiceLines = CInt(txtInvoiceLines.Text)
            End If

            If Trim(txtStartRow.Text) = "" Then
                .InvoiceDetailStartRow = -1
            Else
                .InvoiceDetailStartRow = CInt(txtStartRow.Text)
            End If

            ' Layout cells come from fixed control-array positions 8 to 19, and detail columns
            ' from positions 0 to 7, so reordering those arrays moves values between properties.
            .InvCellCoRegNo = Trim(txtInvoiceLayout(8).Text)
            .InvCellVATNo = Trim(txtInvoiceLayout(9).Text)
            .InvCellInvoiceNo = Trim(txtInvoiceLayout(10).Text)
            .InvCellInvoiceDate = Trim(txtInvoiceLayout(11).Text)
            .InvCellPONumber = Trim(txtInvoiceLayout(12).Text)
            .InvCellAccountNo = Trim(txtInvoiceLayout(13).Text)
            .InvCellPaymentTerms = Trim(txtInvoiceLayout(14).Text)
            .InvCellCustomerAddress = Trim(txtInvoiceLayout(15).Text)
            .InvCellTotalNet = Trim(txtInvoiceLayout(16).Text)
            .InvCellTotalVAT = Trim(txtInvoiceLayout(17).Text)
            .InvCellInvoiceTotal = Trim(txtInvoiceLayout(18).Text)
            .InvCellInvoiceHeading = Trim(txtInvoiceLayout(19).Text)

            .InvCellEmployeeNo = Trim(txtInvoiceDetailColumn(0).Text)
            .InvCellEmployeeName = Trim(txtInvoiceDetailColumn(1).Text)
            .InvCellPosition = Trim(txtInvoiceDetailColumn(2).Text)
            .InvCellDescription = Trim(txtInvoiceDetailColumn(3).Text)
            .InvCellRate = Trim(txtInvoiceDetailColumn(4).Text)
            .InvCellHours = Trim(txtInvoiceDetailColumn(5).Text)
            .InvCellValue = Trim(txtInvoiceDetailColumn(6).Text)
            .InvCellReference = Trim(txtInvoiceDetailColumn(7).Text)
            ' Neither this nor the pay frequency or NI code letter lookup below checks for -1, so
            ' each combo needs a selection.
            FoundItem = CType(cboPayMethod.Items(cboPayMethod.SelectedIndex), DataItem)
            .FKLUPaymentMethod = FoundItem.ID

            ' The calculation type is stored as the combo's position, so item order matters; no
            ' selection stores -1.
            .CalculationType = cboCoCalcMeth.SelectedIndex

            FoundItem = CType(cboCoPayFreq.Items(cboCoPayFreq.SelectedIndex), DataItem)
            .FKLUPayFrequency = FoundItem.ID

            FoundItem = CType(cboPayMethod.Items(cboPayMethod.SelectedIndex), DataItem)
            .FKLUPaymentMethod = FoundItem.ID

            FoundItem = Nothing

            FoundItem = CType( _
                cboNICodeLetter.Items(cboNICodeLetter.SelectedIndex), DataItem)

            .FKLUNICode = FoundItem.ID
            FoundItem = Nothing
            ' Both pension lookups require the fund combo index to be above 0, so the first fund
            ' entry leaves FKLUPensionSchemeType and FKPensionFund unchanged. The scheme type
            ' itself is taken from cboSchemeType's selection.
            If cboFundName.SelectedIndex > 0 Then
                FoundItem = CType( _
                cboSchemeType.Items(cboSchemeType.SelectedIndex), DataItem)
                .FKLUPensionSchemeType = FoundItem.ID
            End If
            FoundItem = Nothing

            If cboFundName.SelectedIndex > 0 Then
                FoundItem = CType(cboFundName.Items(cboFundName.SelectedIndex), DataItem)
                ' A fund shown as "(None)" is stored as key 0 rather than its own ID.
                If FoundItem.Value = "(None)" Then
                    .FKPensionFund = 0
                Else
                    .FKPensionFund = FoundItem.ID
                End If
            End If

            FoundItem = Nothing
            ' Unlike the fund combo above, any selection including index 0 is used here, and
            ' "(None)" maps to 0.
            If cboAEFundName.SelectedIndex > -1 Then
                FoundItem = CType(cboAEFundName.Items(cboAEFundName.SelectedIndex), DataItem)
                If FoundItem.Value = "(None)" Then
                    .FKAEPensionSchemeType = 0
                Else
                    .FKAEPensionSchemeType = FoundItem.ID
                End If
            End If

            FoundItem = Nothing
            If chkIrregularPayments.Checked = True Then
                .IrregularPayment = True
            Else
                .IrregularPayment = False
            End If


            ' The hours bands map to letters A to E in button order; with no button checked,
            ' NormalHoursWorked is unchanged.
            If Rad16.Checked Then
                .NormalHoursWorked = "A"
            Else
                If rad16to23.Checked Then
                    .NormalHoursWorked = "B"
                Else
                    If rad24to29.Checked Then
                        .NormalHoursWorked = "C"
                    Else
                        If rad30More.Checked Then
                            .NormalHoursWorked = "D"
                        Else
                            If radOther.Checked Then
                                .NormalHoursWorked = "E"
                            End If
                        End If
                    End If
                End If
            End If


            ' Start of pay period maps to 2, start date to 1 and day before to 0; the first
            ' checked button wins.
            Select Case True
                Case radEffectiveDateStartOfPayPeriod.Checked
                    .EffectiveDateOption = 2
                Case radEffectiveDateStartDate.Checked
                    .EffectiveDateOption = 1
                Case radEffectiveDateDayBefore.Checked
                    .EffectiveDateOption = 0
            End Select

            If chkHolidayHours.CheckState = CheckState.Checked Then
                .HolidayHours = True
            Else
                .HolidayHours = False
            End If

            ' A blank allowance stores 0, while other text converts implicitly and raises an error
            ' if it is not numeric.
            If txtHolidayAllowance.Text = "" Then
                .HolsAllowance = 0
            Else
                .HolsAllowance = txtHolidayAllowance.Text
            End If

            ' Hours are rounded to two decimals and the rate to four: "7.5" becomes "7.50" and
            ' "10.125" becomes "10.1250". A blank box raises an error in CDbl.
            .StdHours = Format(CDbl(txtStandardHours.Text), "################0.00")
            .PayRate = Format(CDbl(txtRatePerHour.Text), "###################0.0000")
            ' Subject and body come from module-level fields set elsewhere on the form, not from
            ' controls read here.
            .EmailSubject = mstrEmailSubject
            .EmailMessage = mstrEmailBody

            .CompanyEmailSubject = mstrCompanyEmailSubject
            .CompanyEmailMessage = mstrCompanyEmailBody


            ' A company already marked Sent to the portal is moved to SendAndUpdate on every save
            ' through this method.
            If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If

            If _optMonthRepeatedType_1.Checked Then
                .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth
            Else
                If radLastDayOfMonth.Checked Then
                    .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth
                Else
                    ' A numeric day below 31 selects day-of-month, so 15 qualifies; 31 or above
                    ' leaves the setting as it was.
                    If IsNumeric(txtDayNumber.Text) Then
                        If CLng(txtDayNumber.Text) < 31 Then
                            .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth
                        End If
                    End If
                End If
            End If


            ' The day number is stored whenever it is numeric, even when a week-based or last-day
            ' setting was chosen above.
            If IsNumeric(txtDayNumber.Text) Then
                .DayOfMonth = txtDayNumber.Text
            End If


            ' Sunday maps to 1 and Saturday to 7, following the Visual Basic weekday numbering;
            ' unmatched text leaves enmDayOfWeek unchanged.
            Select Case cboDay.Text
                Case "Sunday"
                    .enmDayOfWeek = 1
                Case "Saturday"
                    .enmDayOfWeek = 7
                Case "Monday"
                    .enmDayOfWeek = 2
                Case "Tuesday"
                    .enmDayOfWeek = 3
                Case "Wednesday"
                    .enmDayOfWeek = 4
                Case "Thursday"
                    .enmDayOfWeek = 5
                Case "Friday"
                    .enmDayOfWeek = 6
            End Select

            ' First to fourth map to 1 to 4, and Last to 5; other text leaves the value unchanged.
            Select Case cboWeekNumber.Text
                Case "First"
                    .enmWeekInMonth = 1
                Case "Second"
                    .enmWeekInMonth = 2
                Case "Third"
                    .enmWeekInMonth = 3
                Case "Fourth"
                    .enmWeekInMonth = 4
                Case "Last"
                    .enmWeekInMonth = 5
            End Select

            If chkBasicPlusHolidayInUmbrellaEarnings.CheckState = CheckState.Checked Then
                .BasicPlusHolidayInUmbrellaEarnings = True
            Else
                .BasicPlusHolidayInUmbrellaEarnings = False
            End If

            If chkSynchroniseWithPortal.Checked Then
                .enmPortalSynchronisation = 1
            Else
                .enmPortalSynchronisation = 0
            End If


            ' The portal and release settings are stored as combo positions, so each combo's item
            ' order must match its enum, and no selection stores -1.
            .enmEmployeePortalAccess = (cboEmployeeAccessLevel.SelectedIndex)

            .enmPayslipType = (cboPrintablePayslipType.SelectedIndex)
            .enmEmployeeP45ReleaseTiming = (cboReleaseP45ToEmployee.SelectedIndex)
            .enmEmployeeP60ReleaseTiming = (cboReleaseP60ToEmployee.SelectedIndex)
            .enmEmployeePayslipReleaseTiming = (cboReleasePayslipToEmployee.SelectedIndex)

            .enmCompanyPortalAccess = (cboCompanyPortalAccess.SelectedIndex)
            .enmAllowCompanyToSetRemittancePaid = (cboAllowCompanyToSetRemittancePaid.SelectedIndex)

            ' New companies get default view, sort and lock settings, a creation time of now and
            ' undefined modification and EPS dates. An update only stamps the modification time,
            ' so those defaults are never reapplied to an existing company.
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                .AlwaysExpandDisplayTree = True
                .Department = False
                .Division = False
                .Location = False
                .IncludeLeavers = True
                .SortByStaffNumber = False
                .SortByStaffName = True
                .SortByCurrentTaxPeriod = False
                .ViewByDepartment = 0
                .ViewByDivision = 0
                .ViewByLocation = 0
                .Closed = False
                .TaxCodesUplifted = False
                .Locked = False
                .LockedBy = ""
                .LockedDate = DateNotDefined()


                .CreationDate = Now
                .ModificationDate = DateNotDefined()


                .EPSInactivityDate = DateNotDefined()
                .EmpAllowSubmissionDate = #1/1/1800#

                .DBPasingEnd = #1/1/1800#


            Else
                .ModificationDate = Now
            End If


        End With

        ' Reached only when every step above succeeded.
        Return True

' A Source of "NORSAVEL", in any case, is replaced with this method's name. Other sources are
' kept. The error is always raised again, so the method either returns True or throws.
ErrorHandler:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyControlsToCompanyObject"
            End If
            ' The number and description are passed through unchanged, so callers see the original
            ' error with only the source possibly renamed.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


End Class
