' Copies one company record into the company maintenance form. It fills text boxes, check boxes,
' option buttons and combo selections from the company's properties. Where a stored value is a
' "not set" marker (-1, an undefined date, an unmatched foreign key), it shows a blank or a
' default entry instead. In a few places it writes back to the company: it relocates a logo path,
' replaces an unset basic pay adjustment, and resets postponement values the combos cannot show,
' saving the record at once when a reset happens. Helper routines on the form fill the logo,
' email, bureau, GL code, contact and deferral areas, and any error is re-raised to the caller.
Imports ADODB
Imports VELRERIX
Imports ADODB.DataTypeEnum
Imports CrystalDecisions.CrystalReports.Engine

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every control from vobjCompany in one pass and returns True when it completes; on any
    ''' error it re-raises rather than returning False. Several steps depend on earlier ones: combo
    ''' lists must already be loaded so the item-data lookups can find their entries, and the scheme
    ''' type list is rebuilt from the fund combo before its selection is made.
    ''' </summary>
    Private Function PopulateCompanyControls(ByVal vobjCompany As clsCompany) As Boolean
        ' Set when a postponement combo cannot display its stored value and that value is reset to
        ' 0. When True after all combos are filled, the company is written back to the database.
        Dim blnClearReq As Boolean
        Dim intSectionPK As Integer
        Dim blnSuccess As Boolean
        Dim objDefaultCompany As clsDefaultCompanys
        Dim objSection As clsSections
        Dim strDescription As String = ""
        Dim strFileName As String = ""

        ' Any runtime error, including an out-of-range SelectedIndex, jumps to PROC_ERR. Controls
        ' filled before the error keep their new values.
        On Error GoTo PROC_ERR

        With vobjCompany
            txtCompanyName.Text = Trim(.CompanyName)
            txtCompanyAddress1.Text = Trim(.Address1)
            txtCompanyAddress2.Text = Trim(.Address2)
            txtCompanyAddress3.Text = Trim(.Address3)
            txtCompanyAddress4.Text = Trim(.Address4)
            txtPostcode.Text = Trim(.Postcode)
            txtCountry.Text = Trim(.Country)
            txtTelephoneNo.Text = Trim(.PhoneNumber)
            txtFaxNo.Text = Trim(.FaxNumber)

            If .DisplayForenames Then
                chkDisplay(0).CheckState = CheckState.Checked
            Else
                chkDisplay(0).CheckState = CheckState.Unchecked
            End If

            ' -1 marks an unset staff number length, so the box is left blank rather than showing
            ' -1.
            If .StaffNoLength = -1 Then
                txtStaffNumberLength.Text = ""
            Else
                txtStaffNumberLength.Text = .StaffNoLength
            End If


            If .PayDirect Then
                chkPayDirect.Checked = True
            Else
                chkPayDirect.Checked = False
            End If

            If .OnePageCalcAuditReport Then
                chkOnePageCalcAuditReport.Checked = True
            Else
                chkOnePageCalcAuditReport.Checked = False
            End If

            txtHolidayGPPer.Text = FormatString(Trim(.HolidayGPPer), "0.00")

            txtGPLimit.Text = FormatString(Trim(.GrossPayLimit), "0.00")

            If .DisableHolCreditWarning Then
                chkDisableHolCredWarning.CheckState = CheckState.Checked
            Else
                chkDisableHolCredWarning.CheckState = CheckState.Unchecked
            End If

            If .HolCreditsIncStatPayments Then
                chkIncStatPayinHolCredits.CheckState = CheckState.Checked
            Else
                chkIncStatPayinHolCredits.CheckState = CheckState.Unchecked
            End If

            ' ClientNumber is set again further down with the same logic, so both spots must be
            ' changed together.
            If .ClientNumber = "" Then
                txtClientNumber.Text = ""
            Else
                txtClientNumber.Text = (.ClientNumber)
            End If

            ' A date equal to DateNotDefined() or to VB's zero date "30/12/1899" is treated as
            ' unset. The mask is removed before clearing the text and then restored, so the box
            ' ends up empty instead of showing the mask's literal characters.
            If .CessationDate = DateNotDefined() Or .CessationDate = "30/12/1899" Then
                Me.mecDateCessation.Mask = ""
                Me.mecDateCessation.Text = ""
                Me.mecDateCessation.Mask = DateMask()
            Else
                Me.mecDateCessation.Text = FormatString(.CessationDate, DateFormat)
            End If


            If .LogoLocation = "" Then
                txtLogo.Text = ""
            Else
                ' The logo path is rewritten only when this folder exists under the application
                ' directory and the logo's drive cannot be found. In that case the file name is
                ' kept and the folder becomes "datafiles" under the startup path. The new path is
                ' stored on the company object as well as shown in txtLogo.
                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & "C:\TALMEVIK Developer") Then
                    If Not DriveExists(.LogoLocation) Then
                        strFileName = GetFileNameFromFileSpec(.LogoLocation)
                        .LogoLocation = System.Windows.Forms.Application.StartupPath & "\datafiles\" & strFileName
                    End If
                End If
                txtLogo.Text = (.LogoLocation)
            End If

            ' Runs after txtLogo has been filled with the final logo path.
            Call PopulateCompanyLogo()

            If .COTAXUTR.Trim.Length > 0 Then
                txtContractorUTR.Text = .COTAXUTR
            Else
                txtContractorUTR.Text = ""
            End If

            If .SAUTR.Trim.Length > 0 Then
                txtSAUTR.Text = .SAUTR
            Else
                txtSAUTR.Text = ""
            End If
            If .UseBankForHMRCREpayments Then
                chkUseForHMRCRepayments.Checked = True
            Else
                chkUseForHMRCRepayments.Checked = False
            End If

            Call EnableEmpAllowance(vobjCompany)

            ' The box is ticked for either Claiming or ClaimingAndPaying; every other claim status
            ' leaves it clear.
            If (.enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.Claiming Or .enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.ClaimingAndPaying) Then
                chkApprenticeLevyClaimStatus.Checked = True
            Else
                chkApprenticeLevyClaimStatus.Checked = False
            End If

            ' The format keeps at least one integer digit and exactly two decimals, so 1234.5
            ' shows as "1234.50" and 0 shows as "0.00".
            txtApprenticeLevyAllowance.Text = Microsoft.VisualBasic.Format(.ApprenticeLevyAllowance, "################0.00")

            ' GetListIndexFromItemDataCbo finds the combo entry whose item data matches the
            ' foreign key; the district labels are then refreshed from the selected entry and
            ' mcolTaxDistricts.
            Me.cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict, .FKTaxDistrict)
            Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)

            Me.txtTaxDistrictRef.Text = Trim(.TaxRef)
            ' 0 and 1 both select monthly, 2 selects quarterly and 3 annual. Any other value
            ' leaves all three option buttons as they were.
            If .HMRCPayment = 2 Then
                Me.optQuarterly.Checked = True
            ElseIf .HMRCPayment = 1 Or .HMRCPayment = 0 Then
                Me.optMonthly.Checked = True
            ElseIf .HMRCPayment = 3 Then
                Me.optAnnual.Checked = True
            End If

            cboPaidTaxMonth.Text = .AnnualTaxMonth

            Me.cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, .FKSection)
            ' strDescription is filled by SetSectionDescription from the section key and then
            ' copied to txtDescription.
            Call SetSectionDescription(.FKSection, strDescription)
            txtDescription.Text = strDescription

            Me.cboBureau.SelectedIndex = GetListIndexFromItemDataCbo(cboBureau, .FKContactBureau)
            ' The trimmed NIC method string is converted implicitly to the combo index, so "2"
            ' selects the third entry.
            Me.cboNIMethod.SelectedIndex = Trim(.NICMethod)



            If .SERelief Then
                Me.chkSmallEmployer.CheckState = CheckState.Checked
            Else
                Me.chkSmallEmployer.CheckState = CheckState.Unchecked
            End If

            If .ForiegnTaxDeduction Then
                Me.chkForiegnTaxDeduction.CheckState = CheckState.Checked
            Else
                Me.chkForiegnTaxDeduction.CheckState = CheckState.Unchecked
            End If

            If .SplitPAYEScheme Then
                Me.chkSplitPAYEScheme.CheckState = CheckState.Checked
            Else
                Me.chkSplitPAYEScheme.CheckState = CheckState.Unchecked
            End If

            Me.txtApprenticeLevyOverride.Text = Microsoft.VisualBasic.Format((.ApprenticeLevyOverride), "################0.00")
            Me.txtApprenticeLevyAllowanceOverride.Text = Microsoft.VisualBasic.Format((.ApprenticeLevyAllowanceOverride), "################0.00")

            ' The account office reference is split across four boxes: the first three characters,
            ' the fifth character, the seven characters before the last, and the last character.
            ' For "123PA00123456" that gives "123", "A", "0012345" and "6"; the fourth character
            ' is not copied to any box. An empty reference blanks all four.
            If Len(.AccountOfficeRef) > 0 Then
                Me.txtAccountsRef1.Text = LeftString(.AccountOfficeRef, 3)
                Me.txtAccountsRef3.Text = Mid(.AccountOfficeRef, 5, 1)
                Me.txtAccountsRef4.Text = LeftString(RightString(.AccountOfficeRef, 8), 7)
                Me.txtAccountsRef5.Text = RightString(.AccountOfficeRef, 1)
            Else
                Me.txtAccountsRef1.Text = ""
                Me.txtAccountsRef3.Text = ""
                Me.txtAccountsRef4.Text = ""
                Me.txtAccountsRef5.Text = ""
            End If

            ' 1 Jan 1800 is this field's "not set" marker, and the box is blanked with the same
            ' mask handling used for the cessation date.
            If .DutyStart = #1/1/1800# Then
                Me.mecStagingDate.Mask = ""
                Me.mecStagingDate.Text = ""
                Me.mecStagingDate.Mask = DateMask()
            Else
                Me.mecStagingDate.Text = FormatString(.DutyStart, DateFormat)
            End If

            If .ProRataAgreement Then
                Me.chkProRataAgreement.CheckState = CheckState.Checked
            Else
                Me.chkProRataAgreement.CheckState = CheckState.Unchecked
            End If
            If .DefineOwnPostponementOnStaging Then
                Me.radStagingOwnPostponement.Checked = True
                Me.radStagingPayPeriodPostponement.Checked = False
            Else
                Me.radStagingOwnPostponement.Checked = False
                Me.radStagingPayPeriodPostponement.Checked = True
            End If

            If .DelayAssessmentDate = DateNotDefined() Or .DelayAssessmentDate = "30/12/1899" Then
                Me.mecDelayAssessmentDate.Mask = ""
                Me.mecDelayAssessmentDate.Text = ""
                Me.mecDelayAssessmentDate.Mask = DateMask()
            Else
                ' The stored delay date is shown one day later, so a stored 14/03/2020 appears as
                ' 15/03/2020.
                Me.mecDelayAssessmentDate.Text = FormatString(DateAdd(DateInterval.Day, 1, .DelayAssessmentDate), DateFormat)
            End If

            ' blnClearReq is passed here before the combo checks below, and any True it holds at
            ' the end causes the save.
            Call PopulateStagingPostponement(vobjCompany, blnClearReq)
            Me.cboNewEmpWeekly.SelectedIndex = .WeeklyPostponementNewEmp
            If .TwoWeeklyPostponementNewEmp = 0 Then
                Me.cboNewEmp2Weekly.SelectedIndex = 0
            Else
                ' The stored value is in weeks, and each two-week step is one combo entry, so 6
                ' maps to index 3. "/" yields a Double that is rounded when assigned to the
                ' Integer index, so an odd value such as 3 (1.5) becomes 2 under banker's
                ' rounding.
                Me.cboNewEmp2Weekly.SelectedIndex = .TwoWeeklyPostponementNewEmp / 2
            End If
            If .FourWeeklyPostponementNewEmp = 0 Then
                Me.cboNewEmp4Weekly.SelectedIndex = 0
            Else
                ' Four-weekly values map the same way in four-week steps, so 8 maps to index 2.
                Me.cboNewEmp4Weekly.SelectedIndex = .FourWeeklyPostponementNewEmp / 4
            End If

            Me.cboNewEmpMonthly.SelectedIndex = .MonthlyPostponementNewEmp
            'visual errors
            If cboNewEmpMonthly.Text = "" Then
                cboNewEmpMonthly.SelectedIndex = 0
                .MonthlyPostponementNewEmp = 0
                blnClearReq = True
            End If
            If cboNewEmpWeekly.Text = "" Then
                cboNewEmpWeekly.SelectedIndex = 0
                .WeeklyPostponementNewEmp = 0
                blnClearReq = True
            End If
            If cboNewEmp2Weekly.Text = "" Then
                cboNewEmp2Weekly.SelectedIndex = 0
                .TwoWeeklyPostponementNewEmp = 0
                blnClearReq = True
            End If
            If cboNewEmp4Weekly.Text = "" Then
                cboNewEmp4Weekly.SelectedIndex = 0
                .FourWeeklyPostponementNewEmp = 0
                blnClearReq = True
            End If
            ' The two radio buttons are set explicitly in both branches, so exactly one of them
            ' ends up checked.
            If .WholeMonthPostponementOnNewEmp Then
                Me.radNewEmpOwnPostponement.Checked = True
                Me.radNewEmpPayPeriodPostponement.Checked = False
            Else
                Me.radNewEmpOwnPostponement.Checked = False
                Me.radNewEmpPayPeriodPostponement.Checked = True
            End If
            Me.cboNewEmpPostponeAssess.SelectedIndex = .PostponeAllNewEmps

            ' The existing-job postponement combos follow the same scaling and fallback rules as
            ' the new-employee combos above.
            Me.cboEJWeekly.SelectedIndex = .WeeklyPostponementEJ
            If .TwoWeeklyPostponementEJ = 0 Then
                Me.cboEJ2Weekly.SelectedIndex = 0
            Else
                Me.cboEJ2Weekly.SelectedIndex = .TwoWeeklyPostponementEJ / 2
            End If
            If .FourWeeklyPostponementEJ = 0 Then
                Me.cboEJ4Weekly.SelectedIndex = 0
            Else
                Me.cboEJ4Weekly.SelectedIndex = .FourWeeklyPostponementEJ / 4
            End If


            Me.cboEJMonthly.SelectedIndex = .MonthlyPostponementEJ
            'visual errors
            If cboEJMonthly.Text = "" Then
                cboEJMonthly.SelectedIndex = 0
                .MonthlyPostponementEJ = 0
                blnClearReq = True
            End If
            If cboEJWeekly.Text = "" Then
                cboEJWeekly.SelectedIndex = 0
                .WeeklyPostponementEJ = 0
                blnClearReq = True
            End If
            If cboEJ2Weekly.Text = "" Then
                cboEJ2Weekly.SelectedIndex = 0
                .TwoWeeklyPostponementEJ = 0
                blnClearReq = True
            End If
            If cboEJ4Weekly.Text = "" Then
                cboEJ4Weekly.SelectedIndex = 0
                .FourWeeklyPostponementEJ = 0
                blnClearReq = True
            End If

            If .WholeMonthPostponementOnEJ Then
                Me.radEJOwnPostponement.Checked = True
                Me.radEJPayPeriodPostponement.Checked = False
            Else
                Me.radEJOwnPostponement.Checked = False
                Me.radEJPayPeriodPostponement.Checked = True
            End If
            Me.cboEJPostponeAssess.SelectedIndex = .PostponeAllEJs

            If .AllowTalmevikToAssessWorkers Then
                Me.chkAllowTalmevikToAssessWorkers.Checked = True
            Else
                Me.chkAllowTalmevikToAssessWorkers.Checked = False
            End If

            ' The payslip-date and pay-period-end buttons are only set when the PRP is aligned to
            ' the relevant pay period. When it is aligned to the tax period, they keep their
            ' previous state.
            If .PRPalignedToTaxperiod Then
                Me.radPRPAlignTaxPeriod.Checked = True
                Me.radPRPAlignRelevantPayPeriod.Checked = False
            Else
                Me.radPRPAlignTaxPeriod.Checked = False
                Me.radPRPAlignRelevantPayPeriod.Checked = True
                ' The PayPeriod type selects pay period end; any other type selects payslip date.
                If .enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod Then
                    Me.radAlignPayslipDate.Checked = False
                    Me.radAlignPayPeriodEnd.Checked = True
                Else
                    Me.radAlignPayslipDate.Checked = True
                    Me.radAlignPayPeriodEnd.Checked = False
                End If
            End If

            ' Only the two listed operations select a button; any other value leaves both
            ' unchanged.
            If .enmNetToGrossPensionOperation = clsCompany.enmNetToGrossPensionOperationTypes.DEDUCT_FROM_NET Then
                Me.optDeductPensionFromNet.Checked = True
            ElseIf .enmNetToGrossPensionOperation = clsCompany.enmNetToGrossPensionOperationTypes.INCLUDE_IN_GROSS Then
                Me.optIncludePensionInGross.Checked = True
            End If

            If .PostponeAssessonStaging Then
                Me.chkPostponeOnStaging.Checked = True
            Else
                Me.chkPostponeOnStaging.Checked = False
            End If

            If .PostponeNewEmployees Then
                Me.chkPostponeOnNewEmployment.Checked = True
            Else
                Me.chkPostponeOnNewEmployment.Checked = False
            End If

            If .EnableEJPostponement Then
                Me.chkEnableEJPostponement.Checked = True
            Else
                Me.chkEnableEJPostponement.Checked = False
            End If
            ' Saves the company only when a postponement value was reset above, so the database
            ' matches what the form now shows. The result of the update is kept in blnSuccess.
            If blnClearReq Then
                'clear required fields
                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Company", vobjCompany)
            End If
            Call PopulateCompanyMonthsOther(vobjCompany.PKCompany)

            If cboBACSFileFormat.Text = "Apacs 18" Then
                txtAutopayCustomerNumber.Text = UCase(.SubmissionSerialNo)
            Else
                txtAutopayCustomerNumber.Text = Trim(.AutoPayCustomerNumber)
            End If
            Me.cboCoCalcMeth.SelectedIndex = Trim(.CalculationType)
            Me.cboCoPayFreq.SelectedIndex = GetListIndexFromItemDataCbo(cboCoPayFreq, .FKLUPayFrequency)
            Me.cboBACSFileFormat.SelectedIndex = GetListIndexFromItemDataCbo(cboBACSFileFormat, .FKLUBACSFileFormat)
            ' The BACS format's display text decides which reference property is shown. Apacs 18
            ' and Northern Bank use the APACS number, while SEB and Lloyds Online Commercial
            ' Banking fill txtBACSReference instead of txtAutopayReference. Every other format
            ' shows AutoPayRef.
            If cboBACSFileFormat.Text = "Apacs 18" Or cboBACSFileFormat.Text = "Northern Bank" Then
                txtAutopayReference.Text = .APACSBACSNumber
            ElseIf cboBACSFileFormat.Text = "SEB" Or cboBACSFileFormat.Text = "Lloyds Online Commercial Banking" Then
                txtBACSReference.Text = .BACSReference
            Else
                txtAutopayReference.Text = .AutoPayRef
            End If
            Me.txtRounding.Text = FormatString(Trim(.Rounding), "0.00")
            If .PayifNoHours Then
                Me.chkPayEmpNoHours.CheckState = CheckState.Checked
            Else
                Me.chkPayEmpNoHours.CheckState = CheckState.Unchecked
            End If

            If .Salaried Then
                Me.chkSalaried.CheckState = CheckState.Checked
            Else
                Me.chkSalaried.CheckState = CheckState.Unchecked
            End If

            If .ExcludeOnHold Then
                Me.chkExcludeOnHold.CheckState = CheckState.Checked
            Else
                Me.chkExcludeOnHold.CheckState = CheckState.Unchecked
            End If

            If .ShowBACSHeader Then
                Me.chkShowBACSHeader.CheckState = CheckState.Checked
            Else
                Me.chkShowBACSHeader.CheckState = CheckState.Unchecked
            End If

            If .CHAPSAdviceIndicator Then
                Me.chkChapsAdvice.CheckState = CheckState.Checked
            Else
                Me.chkChapsAdvice.CheckState = CheckState.Unchecked
            End If


            If .BACSTELIP Then
                Me.chkBACSTEL.CheckState = CheckState.Checked
            Else
                Me.chkBACSTEL.CheckState = CheckState.Unchecked
            End If

            If .AllowTalmevikToAssessWorkers Then
                Me.chkAllowTalmevikToAssessWorkers.Checked = True
            Else
                Me.chkAllowTalmevikToAssessWorkers.Checked = False
            End If


            ' -1 marks an unset scheme type and is shown as Normal; values outside the three enum
            ' members leave the buttons unchanged.
            If .SchemeType = -1 Then
                Me.optSchemeTypeNormal.Checked = True
            ElseIf .SchemeType = clsCompany.EnumYesNoSchemeType.Normal Then
                Me.optSchemeTypeNormal.Checked = True
            ElseIf .SchemeType = clsCompany.EnumYesNoSchemeType.Employee_Benefit_Trust Then
                Me.optSchemeTypeEmployee.Checked = True
            ElseIf .SchemeType = clsCompany.EnumYesNoSchemeType.Pension_Scheme Then
                Me.optSchemeTypePension.Checked = True
            End If

            Me.txtCMECRef.Text = .CMECReference

            If .DEOFormat = False Then
                radCSV.Checked = True
            Else
                radXML.Checked = True
            End If

            If .ClientNumber = "" Then
                txtClientNumber.Text = ""
            Else
                txtClientNumber.Text = (.ClientNumber)
            End If

            ' An unset basic pay adjustment takes its value from the default company record for
            ' the user's current section. If that lookup fails, it uses the default record for the
            ' section named "(None)". If neither lookup succeeds, the value stays -1 and is turned
            ' into 0 below. The result is written to the company object, not only to the form.
            If .BasicPayAdjustment = -1 Then
                objDefaultCompany = New clsDefaultCompanys
                If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, objDefaultCompany) Then
                    .BasicPayAdjustment = objDefaultCompany.Item(1).BasicPayAdjustment
                Else
                    objSection = New clsSections
                    Call SelectSectionRecords(objSection)

                    ' Looks up the "(None)" section among the loaded section records and puts its
                    ' key in intSectionPK.
                    Call IdentifySectionRecord("(None)", objSection, intSectionPK)
                    If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", intSectionPK, objDefaultCompany) Then
                        .BasicPayAdjustment = objDefaultCompany.Item(1).BasicPayAdjustment
                    End If
                End If
            End If
            If .BasicPayAdjustment = -1 Then
                .BasicPayAdjustment = 0
            End If

            ' 0, 1 and 2 each select one option button; any other value leaves all three as they
            ' were.
            Select Case .BasicPayAdjustment
                Case 0 'none
                    optBasicPayAdjustmentStat.Checked = True
                Case 1
                    optBasicPayAdjustmentNoPay.Checked = True
                Case 2
                    optBasicPayAdjustmentPayAsEntered.Checked = True
            End Select

            ' An unaccepted pay period setting is shown with red text as well as an empty tick
            ' box.
            If .PayPeriodsAccepted Then
                Me.chkAcceptDates.CheckState = CheckState.Checked
                Me.chkAcceptDates.ForeColor = System.Drawing.Color.Black
            Else
                Me.chkAcceptDates.CheckState = CheckState.Unchecked
                Me.chkAcceptDates.ForeColor = System.Drawing.Color.Red
            End If

            If .SinglePayslipPerPage Then
                Me.chkSinglePayslip.CheckState = CheckState.Checked
            Else
                Me.chkSinglePayslip.CheckState = CheckState.Unchecked
            End If

            If .ForenamesOnPayslip Then
                Me.chkForenamesOnPayslip.CheckState = CheckState.Checked
            Else
                Me.chkForenamesOnPayslip.CheckState = CheckState.Unchecked
            End If


            If .ShowPayMethod Then
                Me.chkShowPayMethod.CheckState = CheckState.Checked
            Else
                Me.chkShowPayMethod.CheckState = CheckState.Unchecked
            End If

            If .PrintZeroNetPay Then
                Me.chkPrintZeroNetPay.CheckState = CheckState.Checked
            Else
                Me.chkPrintZeroNetPay.CheckState = CheckState.Unchecked
            End If

            If .PrintSecurityPayslipBoxes Then
                Me.chkPayslipBoxes.CheckState = CheckState.Checked
            Else
                Me.chkPayslipBoxes.CheckState = CheckState.Unchecked
            End If

            If .WindowedOHPZ1 Then
                Me.chkWindowedOHPZ1.CheckState = CheckState.Checked
            Else
                Me.chkWindowedOHPZ1.CheckState = CheckState.Unchecked
            End If

            If .ShowHolidayPay Then
                Me.chkShowHolidayPay.CheckState = CheckState.Checked
            Else
                Me.chkShowHolidayPay.CheckState = CheckState.Unchecked
            End If


            If .PrintBoxesOnMasterMailer Then
                Me.chkMasterMailerBoxes.CheckState = CheckState.Checked
            Else
                Me.chkMasterMailerBoxes.CheckState = CheckState.Unchecked
            End If

            If .AllowHolAccRelease Then
                Me.chkAllowHolAccRelease.CheckState = CheckState.Checked
            Else
                Me.chkAllowHolAccRelease.CheckState = CheckState.Unchecked
            End If

            If .ShowHolidayCredits Then
                Me.chkShowHolidayCredits.CheckState = CheckState.Checked
            Else
                Me.chkShowHolidayCredits.CheckState = CheckState.Unchecked
            End If

            If .ShowERNI Then
                Me.chkShowERNI.CheckState = CheckState.Checked
            Else
                Me.chkShowERNI.CheckState = CheckState.Unchecked
            End If

            If .HolCreditsIncStatPayments Then
                Me.chkIncStatPayinHolCredits.CheckState = CheckState.Checked
            Else
                Me.chkIncStatPayinHolCredits.CheckState = CheckState.Unchecked
            End If

            If .ShowEmployersPension Then
                Me.chkShowEmployersPension.CheckState = CheckState.Checked
            Else
                Me.chkShowEmployersPension.CheckState = CheckState.Unchecked
            End If

            If .PrintSalutation Then
                Me.chkPrintSalutation.CheckState = CheckState.Checked
            Else
                Me.chkPrintSalutation.CheckState = CheckState.Unchecked
            End If

            If .SuppressTitles Then
                Me.chkSuppressTitles.CheckState = CheckState.Checked
            Else
                Me.chkSuppressTitles.CheckState = CheckState.Unchecked
            End If

            If .ShowErsNIEarnOnCalcAudit Then
                Me.chkShowERNIOnCalcAudit.CheckState = CheckState.Checked
            Else
                Me.chkShowERNIOnCalcAudit.CheckState = CheckState.Unchecked
            End If

            If .TotalLinesOnUmbrella Then
                Me.chkTotalLinesOnUmbrella.CheckState = CheckState.Checked
            Else
                Me.chkTotalLinesOnUmbrella.CheckState = CheckState.Unchecked
            End If

            If .ShowAddressOnPayrollLabels Then
                Me.chkShowAddressOnPayrollLabels.CheckState = CheckState.Checked
            Else
                Me.chkShowAddressOnPayrollLabels.CheckState = CheckState.Unchecked
            End If

            If .PageThrowSections Then
                Me.chkOtherReports(0).CheckState = CheckState.Checked
            Else
                Me.chkOtherReports(0).CheckState = CheckState.Unchecked
            End If

            If .SupressSupercededP11 Then
                Me.chkOtherReports(1).CheckState = CheckState.Checked
            Else
                Me.chkOtherReports(1).CheckState = CheckState.Unchecked
            End If

            If .SuppressTitleShading Then
                Me.chkOtherReports(2).CheckState = CheckState.Checked
            Else
                Me.chkOtherReports(2).CheckState = CheckState.Unchecked
            End If

            If .ShowEeCostIRRem Then
                Me.chkOtherReports(3).CheckState = CheckState.Checked
            Else
                Me.chkOtherReports(3).CheckState = CheckState.Unchecked
            End If

            If .YTDIRRem Then
                Me.chkOtherReports(4).CheckState = CheckState.Checked
            Else
                Me.chkOtherReports(4).CheckState = CheckState.Unchecked
            End If
            If .CalcAuditNINetRebate Then
                Me.chkCalcAudit.CheckState = CheckState.Checked
            Else
                Me.chkCalcAudit.CheckState = CheckState.Unchecked
            End If


            If .ThreePartP45Stat Then
                Me.chkThreePartP45.CheckState = CheckState.Checked
            Else
                Me.chkThreePartP45.CheckState = CheckState.Unchecked
            End If

            ' For the company currently loaded in global data, the payslip report key is taken
            ' from that global copy before the combo lookup. When the key is not in the list, the
            ' first payslip type is chosen if the list has any entries.
            If .PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                .FKPayslipReport = gobjGlobalData.CurrentCompany.FKPayslipReport
            End If
            Me.cboPayslipType.SelectedIndex = GetListIndexFromItemDataCbo(cboPayslipType, .FKPayslipReport)
            If Me.cboPayslipType.SelectedIndex = -1 Then
                If Me.cboPayslipType.Items.Count > 0 Then
                    Me.cboPayslipType.SelectedIndex = 0
                End If
            End If

            Me.txtEmailAddress.Text = .EmailAddress
            ' The same password goes into both boxes, so the confirmation matches on load.
            Me.txtEmailPassword.Text = .EmailPassword
            Me.txtRetypePassword.Text = .EmailPassword

            Me.txtEmailOptionsLoginName.Text = .EmailLoginName
            Me.txtEmailOptionsLoginPassword.Text = .EmailLoginPassword
            Me.txtEmailOptionsSenderName.Text = .EmailSenderName
            Me.txtEmailOptionsSenderAddress.Text = .EmailSenderAddress

            Me.txtEmailOptionsSMTPPortNo.Text = .EmailSmtpPortNo
            Me.txtEmailOptionsSMTPServer.Text = .EmailSmtpServer
            Me.chkEmailOptionsUseSSL.Checked = .EmailSmtpSSL
            ' The email subjects and bodies have no controls here; they are kept in form fields
            ' for later use.
            mstrEmailBody = .EmailMessage
            mstrEmailSubject = .EmailSubject

            mstrCompanyEmailSubject = .CompanyEmailSubject
            mstrCompanyEmailBody = .CompanyEmailMessage

            Call PopulateEmailDistributionType()

            Me.txtCoHouseReference.Text = .CompaniesHouseNumber
            Me.txtPensionRegLetterCode.Text = .MiraRexLetterCode
            Me.txtQuarterlyTaxText.Text = .QuarterlyRptText

            Me.txtSenderID.Text = Trim(.SenderId)
            Me.txtPassword.Text = Trim(.AuthenicationValue)
            If .FBI2Registered Then
                Me.chkFBIRegistered.CheckState = CheckState.Checked
            Else
                Me.chkFBIRegistered.CheckState = CheckState.Unchecked
            End If
            If .RTIEnabled Then
                Me.chkRTIEnabled.CheckState = CheckState.Checked
            Else
                Me.chkRTIEnabled.CheckState = CheckState.Unchecked
            End If
            If .MicroEmployerTempRelaxation Then
                Me.chkMicroEmployerTempRelaxation.CheckState = CheckState.Checked
            Else
                Me.chkMicroEmployerTempRelaxation.CheckState = CheckState.Unchecked
            End If

            ' An onboarded company has its RTI enabled box locked; nothing in this method enables
            ' it again.
            If .RTIOnboarded Then
                Me.chkRTIOnBoarded.CheckState = CheckState.Checked
                Me.chkRTIEnabled.Enabled = False
            Else
                Me.chkRTIOnBoarded.CheckState = CheckState.Unchecked
            End If

            ' Bureau controls are filled only when the global data marks the installation as
            ' bureau or specialist.
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                Call PopulateBureauControls(vobjCompany)
            End If
            Call PopulateGLCodeControls(vobjCompany)

            txtUserDefinedLabel1.Text = .UserDefinedLabel1
            txtUserDefinedLabel2.Text = .UserDefinedLabel2
            txtUserDefinedLabel3.Text = .UserDefinedLabel3
            txtUserDefinedLabel4.Text = .UserDefinedLabel4
            txtUserDefinedLabel5.Text = .UserDefinedLabel5
            txtCoRegNo.Text = .CoRegNo
            txtVATNo.Text = .VATNo
            txtAccountNo.Text = .AccountNo
            If .PrePrintedStationary Then
                chkPrePrinted.CheckState = CheckState.Checked
            Else
                chkPrePrinted.CheckState = CheckState.Unchecked
            End If
            If .NonDisclosure Then
                chkNonDisclosure.CheckState = CheckState.Checked
            Else
                chkNonDisclosure.CheckState = CheckState.Unchecked
            End If
            ' -1 means no invoice has been numbered yet, so the next number is shown as 1.
            If .NextInvoiceNo = -1 Then
                txtNextInvoiceNumber.Text = 1
            Else
                txtNextInvoiceNumber.Text = .NextInvoiceNo
            End If
            txtPaymentTerms.Text = .PaymentTerms

            txtInvoiceTemplate.Text = .InvoiceTemplate
            txtInvoiceScheduleTemplate.Text = .InvoiceSchedule
            txtInvoiceFolder.Text = .InvoiceFolder
            If .InvoiceLines = -1 Then
                txtInvoiceLines.Text = ""
            Else
                txtInvoiceLines.Text = .InvoiceLines
            End If
            If .InvoiceDetailStartRow = -1 Then
                txtStartRow.Text = ""
            Else
                txtStartRow.Text = .InvoiceDetailStartRow
            End If

            ' Indexes 8 to 19 of the invoice layout array hold cell references for the invoice
            ' header fields. The detail column array below holds indexes 0 to 7.
            txtInvoiceLayout(8).Text = .InvCellCoRegNo
            txtInvoiceLayout(9).Text = .InvCellVATNo
            txtInvoiceLayout(10).Text = .InvCellInvoiceNo
            txtInvoiceLayout(11).Text = .InvCellInvoiceDate
            txtInvoiceLayout(12).Text = .InvCellPONumber
            txtInvoiceLayout(13).Text = .InvCellAccountNo
            txtInvoiceLayout(14).Text = .InvCellPaymentTerms
            txtInvoiceLayout(15).Text = .InvCellCustomerAddress
            txtInvoiceLayout(16).Text = .InvCellTotalNet
            txtInvoiceLayout(17).Text = .InvCellTotalVAT
            txtInvoiceLayout(18).Text = .InvCellInvoiceTotal
            txtInvoiceLayout(19).Text = .InvCellInvoiceHeading

            txtInvoiceDetailColumn(0).Text = .InvCellEmployeeNo
            txtInvoiceDetailColumn(1).Text = .InvCellEmployeeName
            txtInvoiceDetailColumn(2).Text = .InvCellPosition
            txtInvoiceDetailColumn(3).Text = .InvCellDescription
            txtInvoiceDetailColumn(4).Text = .InvCellRate
            txtInvoiceDetailColumn(5).Text = .InvCellHours
            txtInvoiceDetailColumn(6).Text = .InvCellValue
            txtInvoiceDetailColumn(7).Text = .InvCellReference

            If .Encryptemail Then
                chkEncrypt.CheckState = CheckState.Checked
            Else
                chkEncrypt.CheckState = CheckState.Unchecked
            End If

            If .SuppressAddressOPHZ Then
                chkSuppressAddressOPHZ.CheckState = CheckState.Checked
            Else
                chkSuppressAddressOPHZ.CheckState = CheckState.Unchecked
            End If

            If .EmailPayslipToEmp Then
                chkEmailPayslip.CheckState = CheckState.Checked
            Else
                chkEmailPayslip.CheckState = CheckState.Unchecked
            End If

            ' Each lookup falls back to the first entry when the stored key is not in the list.
            ' For the fund, NI code, scheme type and payment method combos this happens only if
            ' the list is not empty.
            cboFundName.SelectedIndex = GetListIndexFromItemDataCbo(cboFundName, .FKPensionFund)
            If cboFundName.SelectedIndex = -1 And cboFundName.Items.Count > 0 Then
                Me.cboFundName.SelectedIndex = 0
            End If

            cboAEFundName.SelectedIndex = GetListIndexFromItemDataCbo(cboAEFundName, .FKAEPensionSchemeType)
            If Me.cboAEFundName.SelectedIndex = -1 Then
                Me.cboAEFundName.SelectedIndex = 0
            End If


            cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(cboNICodeLetter, .FKLUNICode)
            If cboNICodeLetter.SelectedIndex = -1 And cboNICodeLetter.Items.Count > 0 Then
                Me.cboNICodeLetter.SelectedIndex = 0
            End If

            ' The scheme type list is rebuilt from the fund combo only when an NI code entry is
            ' selected, and this must happen before the scheme type key is looked up.
            If cboNICodeLetter.SelectedIndex <> -1 Then
                Call PopulatePensionSchemeType(cboSchemeType, cboFundName)
            End If
            cboSchemeType.SelectedIndex = GetListIndexFromItemDataCbo(cboSchemeType, .FKLUPensionSchemeType)
            If cboSchemeType.SelectedIndex = -1 And cboSchemeType.Items.Count > 0 Then
                Me.cboSchemeType.SelectedIndex = 0
            End If
            cboPayMethod.SelectedIndex = GetListIndexFromItemDataCbo(cboPayMethod, .FKLUPaymentMethod)
            If cboPayMethod.SelectedIndex = -1 And cboPayMethod.Items.Count > 0 Then
                Me.cboPayMethod.SelectedIndex = 0
            End If

            txtStandardHours.Text = Microsoft.VisualBasic.Format(.StdHours, "################0.00")
            ' Four decimal places for the hourly rate, so 12.5 shows as "12.5000".
            txtRatePerHour.Text = Microsoft.VisualBasic.Format(.PayRate, "###################0.0000")
            If .IrregularPayment Then
                chkIrregularPayments.Checked = True
            Else
                chkIrregularPayments.Checked = False
            End If
            ' Letters A to E each select one hours band; any other value leaves the band buttons
            ' unchanged.
            If .NormalHoursWorked = "A" Then
                Rad16.Checked = True
            ElseIf .NormalHoursWorked = "B" Then
                rad16to23.Checked = True
            ElseIf .NormalHoursWorked = "C" Then
                rad24to29.Checked = True
            ElseIf .NormalHoursWorked = "D" Then
                rad30More.Checked = True
            ElseIf .NormalHoursWorked = "E" Then
                radOther.Checked = True
            End If

            Dim audit As Boolean = True 'Supported.GPR-821
            ' Comparing True with each equality result takes the branch whose option matches
            ' EffectiveDateOption. Values outside the three options leave the buttons unchanged.
            If audit = (.EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Pay_Period) Then
                radEffectiveDateStartOfPayPeriod.Checked = True
            ElseIf audit = (.EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Join_Date) Then
                radEffectiveDateStartDate.Checked = True
            ElseIf audit = (.EffectiveDateOption = GalneRen.Generic.Constants.colEffectiveDateOptions.Start_Of_Tax_Year) Then
                radEffectiveDateDayBefore.Checked = True
            End If



            If .HolidayHours Then
                Me.chkHolidayHours.CheckState = CheckState.Checked
            Else
                Me.chkHolidayHours.CheckState = CheckState.Unchecked
            End If
            ' A zero holiday allowance is shown as a blank box.
            If .HolsAllowance = 0 Then
                txtHolidayAllowance.Text = ""
            Else
                txtHolidayAllowance.Text = .HolsAllowance
            End If

            If .BasicPlusHolidayInUmbrellaEarnings Then
                chkBasicPlusHolidayInUmbrellaEarnings.CheckState = CheckState.Checked
            Else
                chkBasicPlusHolidayInUmbrellaEarnings.CheckState = CheckState.Unchecked
            End If

            If .enmPortalSynchronisation = GalneRen.Portal.Enums.PortalSynchronisation.SyncWithPortal Then
                chkSynchroniseWithPortal.Checked = True
            Else
                chkSynchroniseWithPortal.Checked = False
            End If

            ' Each enum's numeric value is used directly as the combo index, so the order of the
            ' combo items must match the enum values.
            Me.cboPrintablePayslipType.SelectedIndex = CInt(.enmPayslipType)
            Me.cboEmployeeAccessLevel.SelectedIndex = CInt(.enmEmployeePortalAccess)
            Me.cboReleaseP45ToEmployee.SelectedIndex = CInt(.enmEmployeeP45ReleaseTiming)
            Me.cboReleaseP60ToEmployee.SelectedIndex = CInt(.enmEmployeeP60ReleaseTiming)
            Me.cboReleasePayslipToEmployee.SelectedIndex = CInt(.enmEmployeePayslipReleaseTiming)
            Me.cboCompanyPortalAccess.SelectedIndex = CInt(.enmCompanyPortalAccess)
            Me.cboAllowCompanyToSetRemittancePaid.SelectedIndex = CInt(.enmAllowCompanyToSetRemittancePaid)
        End With

        ' The contact comes from the form-level mobjCompany, not from the vobjCompany parameter.
        Call PopulateControlsforContact(mobjCompany.FKContact)

        Call PopulateDeferalLabels()
        ' Reached only when every step above ran without error.
        PopulateCompanyControls = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Errors raised with the source NORSAVEL are relabelled with this method's name. Err.Raise
        ' then hands the error to the caller, so the function never returns False and the GoTo
        ' below is not reached.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateCompanyControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT
    End Function


End Class
