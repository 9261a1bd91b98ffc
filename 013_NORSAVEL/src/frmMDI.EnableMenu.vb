' Sets the Enabled and Visible state of the MDI form's menus, toolbar items, option buttons and
' calculator combo boxes from the session state in gobjGlobalData. That state covers bureau and
' specialist flags, QPay versus CyneTec mode, supervisor, backup and FBI rights, the current
' company, employee and variant, the feature set and the registration PIN group. EnableMenu runs
' as one long series of independent blocks, and many items are written by several of them, so the
' last block to touch an item decides its state; reordering blocks changes the result. Along the
' way it reads frmMain and its tvwCompany tree from the open forms, queries the data layer through
' gobjVELRERIX, and calls EnableByUserCompany, EnableButtonsByUserCompany, ReturnUserCompany and
' NESTMenuEnabling. Any runtime error jumps to one handler that re-raises it, so a failure part
' way leaves the earlier settings applied and the later ones unchanged.
Imports GalneRen.Generic
Imports GalneRen.Generic.Constants
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region " EnableMenu"

    ''' <summary>
    ''' Has no As clause, so it returns an Object: True once every block has run. It takes no
    ''' arguments and reads everything from gobjGlobalData and the open forms, so it has to run
    ''' while frmMain is open, because several blocks read frmMain or its tree control.
    ''' </summary>
    Public Function EnableMenu()

        ' Every runtime error below jumps to MsgError, which re-raises it. There is no Resume, so
        ' every block after the failing statement is skipped for that call.
        On Error GoTo MsgError

        Dim objCompanyExtension As VELRERIX.clsCompanyExtensions

        Dim blnNEST As Boolean = True
        Dim blnAEAssessmentYearAllowed As Boolean
        Dim dtmLicenseExpiryDate As Date
        Dim dtmToday As Date

        Dim strYear As String
        Dim strReportsPath As String
        Dim retval As Object
        Dim blnExist As Boolean
        Dim intCarryOver As Integer
        Dim intMajorVersion As Integer
        Dim intSetupPosition As Integer
        Dim intDownloadedVersion As Integer
        Dim lngMinorVersion As Long
        Dim strCheckErrorLog As String
        Dim shtContractCounter As Short
        Dim strTempVersion As String
        Dim strExeVersion As String

        Dim objP35Details As VELRERIX.clsP35Details
        Dim blnResult As Boolean
        Dim blnSubmitFPSAllowable As Boolean

        Dim varRetVal As String
        Dim objUserCompanys As VELRERIX.clsUserCompanys
        ' Starts as a fresh instance because ReturnUserCompany fills it further down; the For Each
        ' loop over the company's user records later reuses the same variable as its loop
        ' variable.
        Dim objUserCompany As New VELRERIX.clsUserCompany
        Dim objRetVal As Object
        Dim strRetVal As String = ""

        Dim ofs As System.Windows.Forms.FormCollection
        Dim fMain As frmMain

        ' This new TreeView is replaced by frmMain's tvwCompany control before it is first read,
        ' so its own state never affects any menu.
        Dim tvw As TreeView = New TreeView
        Dim objPensionFund As BRASAVEL.clsPensionFund
        Dim objPensionSync As NorteTor.PensionSync.clsPensionSync
        ' Filled by objPensionSync.GetIntermediaryId near the end; it is reset to empty just
        ' before that call.
        Dim strIntermediaryId As String = "" 'MGEDEV-1232

        ' OpenForms is indexed here by form name. fMain is Nothing when no form named frmMain is
        ' open, and the P45 block tests for that case.
        ofs = System.Windows.Forms.Application.OpenForms()
        fMain = ofs("frmMain")

        ' This block only ever enables items. When neither flag is set, these items keep whatever
        ' state they had before this call, unless a later block changes them; the PIN-group block
        ' further down disables several of them again.
        If gobjGlobalData.Specialist = True Or gobjGlobalData.Bureau = True Then
            mnuBureauSetup.Enabled = True
            mnuCompany(16).Enabled = True
            mnuEmployeePAYEDesktopViewer.Enabled = True
            mnuFBI(7).Enabled = True
            mnuFBI(11).Enabled = True
            mnuFBI(12).Enabled = True
            mnuAdmin(27).Enabled = True
            mnuAdmin(12).Enabled = True
            mnuAdmin(25).Enabled = True
            GalraliaDatabaseSetupToolStripMenuItem.Enabled = True
        End If

        ' Separators 2 and 3 are made visible in both branches. The bureau, global-reports and
        ' variant blocks further down decide their final visibility.
        If gobjGlobalData.CurrentUser.QPayMode = True Then
            mnuBureauReports.Visible = True
            mnuReportsSeparator2.Visible = True
            mnuEmployeeMaintenance(2).Enabled = True
            mnuGlobalReportsMenu.Visible = True
            mnuReportsSeparator3.Visible = True
        Else
            mnuBureauReports.Visible = False
            mnuReportsSeparator2.Visible = True
            mnuEmployeeMaintenance(2).Enabled = False
            mnuGlobalReportsMenu.Visible = False
            mnuReportsSeparator3.Visible = True
        End If

        ' P45 report item, first pass: disabled when there is no current employee or its key is
        ' -1. Otherwise, for a real company, it follows whether the selected tree node is a
        ' leaver. The subcontractor, leave-date and PIN-group blocks below overwrite this value.
        If gobjGlobalData.CurrentEmployee Is Nothing Then
            mnuReportsEmployeeP45.Enabled = False
        ElseIf gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then 'MGEDEV-1232 Do not enable the P45 option if there is no employee
            mnuReportsEmployeeP45.Enabled = False
        ElseIf Not gobjGlobalData.CurrentCompany.PKCompany = -1 Then

            If fMain Is Nothing = True Then
                mnuReportsEmployeeP45.Enabled = False
            Else
                ' A node name shorter than three characters makes Substring raise, which ends in
                ' MsgError. A node whose name does not start with "Emp" leaves the item as it was.
                If Not fMain.tvwCompany.SelectedNode Is Nothing = True Then
                    'MGEDEV-1232 switch statement has only one case so using a condition instead
                    If fMain.tvwCompany.SelectedNode.Name.Substring(0, 3) = "Emp" Then 'MGEDEV-1232 A specific employee has to be selected
                        ' IsEmployeeLeft is given the key of gobjGlobalData.CurrentEmployee, not
                        ' anything read from the selected node.
                        If IsEmployeeLeft(gobjGlobalData.CurrentEmployee.PKEmployee) = True Then
                            mnuReportsEmployeeP45.Enabled = True
                        Else
                            mnuReportsEmployeeP45.Enabled = False
                        End If
                    End If
                End If
            End If

        End If

        ' CyneTec mode (QPayMode False) enables the calculator actions and the pay frequency, calc
        ' type and NI combos. It disables toolbar item 7 and the QPay-only company, employee
        ' maintenance and report items.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            'cynetec mode
            'Calculator
            mnuCalculatorCynetec.Enabled = True
            mnuCalculatorQpay.Enabled = True
            mnuCalculatorReset.Enabled = True
            mnuCalculatorLoad.Enabled = True
            mnuCalculatorAddsanddeds.Enabled = True
            ' CyneTec mode reads fMain.Calculated, so frmMain must be open here; otherwise the access
            ' raises and control passes to MsgError.
            If fMain.Calculated = True Then
                mnuCalculatorCarryforward.Enabled = True
            Else
                mnuCalculatorCarryforward.Enabled = False
            End If
            tbrMain.Items(7).Enabled = False
            mnuCalculatorOptions.Enabled = True

            ' Carry forward and Save both depend on the same Calculated flag of frmMain, so they
            ' are always enabled or disabled together.
            If fMain.Calculated = True Then
                mnuCalculatorSave.Enabled = True
            Else
                mnuCalculatorSave.Enabled = False
            End If

            'PLP
            If (gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8010 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8005 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8050 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8100 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8250 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8500 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7010 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7050 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7100 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7250 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7500 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7012 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7052 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7102 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7252 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7502 Or _
                gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 Or _
                (gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True)) Then
                ' A PIN group in the list above, or a lite demo configuration, locks the tax year
                ' in both the combo and its menu item. Any other value unlocks both.
                cboTaxYear.Enabled = False
                mnuCalculatorOptionsTaxyear.Enabled = False
            Else
                mnuCalculatorOptionsTaxyear.Enabled = True
                cboTaxYear.Enabled = True
            End If
            'END - PLP

            cboPayFrequency.Enabled = True
            ' These three combos stay editable in CyneTec mode; the QPay branch disables all of
            ' them.
            cboCalcType.Enabled = True
            cboNICalc.Enabled = True

            'Company
            mnuCompany(9).Enabled = False
            mnuCompany(13).Enabled = False
            'Employee maintenance
            mnuEmployeeMaintenance(10).Enabled = False
            mnuEmployeeMaintenance(8).Enabled = False
            mnuEmployeeMaintenance(9).Enabled = False
            mnuEmployeeMaintenance(14).Enabled = False
            mnuEmployeeMaintenance(3).Enabled = False

            'Reports
            mnuReportsCompanyDecrementingBalanceSummary.Enabled = False
            mnuReportsCompanyPayrates.Enabled = False
            mnuReportsCompanyHolidayReport.Enabled = False
            mnuReportsPayperiod.Enabled = False
            mnuReportsYearend.Enabled = False

            ' Looks at the third character of the PIN group's text. For 8010 that character is
            ' "1", so in that case, with neither bureau nor specialist set, the older tax-year
            ' items are disabled. A PIN group with fewer than three digits makes Substring raise,
            ' which ends in MsgError.
            If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString.Substring(2, 1) = "1" And Not gobjGlobalData.Bureau And Not gobjGlobalData.Specialist Then
                mnuCalculatorOptionsTaxyear2009.Enabled = False
                mnuCalculatorOptionsTaxyear2008.Enabled = False
                mnuCalculatorOptionsTaxyear2007.Enabled = False
                mnuCalculatorOptionsTaxyear2006.Enabled = False
                mnuCalculatorOptionsTaxyear2005.Enabled = False
                mnuCalculatorOptionsTaxyear2004.Enabled = False
            End If

        ElseIf gobjGlobalData.CurrentUser.QPayMode = True Then
            'qpay mode
            'Calculator
            mnuCalculatorCynetec.Enabled = True
            ' QPay mode inverts the CyneTec branch. The calculator actions and combos are
            ' disabled, and toolbar item 7 plus the company, employee maintenance and report items
            ' are enabled. Employee maintenance item 3 is not set here; the subcontractor block
            ' further down decides it in QPay mode.
            mnuCalculatorQpay.Enabled = True
            mnuCalculatorReset.Enabled = False
            mnuCalculatorLoad.Enabled = False
            mnuCalculatorAddsanddeds.Enabled = False
            mnuCalculatorCarryforward.Enabled = False
            mnuCalculatorOptions.Enabled = False
            mnuCalculatorSave.Enabled = False
            tbrMain.Items(7).Enabled = True
            cboTaxYear.Enabled = False
            cboPayFrequency.Enabled = False
            cboCalcType.Enabled = False
            cboNICalc.Enabled = False
            'Company
            mnuCompany(9).Enabled = True
            mnuCompany(13).Enabled = True
            'Employee maintenance
            mnuEmployeeMaintenance(8).Enabled = True
            mnuEmployeeMaintenance(9).Enabled = True
            mnuEmployeeMaintenance(10).Enabled = True
            mnuEmployeeMaintenance(14).Enabled = True
            mnuEmployeeMaintenance(5).Enabled = True
            'Reports
            mnuReportsCompanyDecrementingBalanceSummary.Enabled = True
            mnuReportsCompanyPayrates.Enabled = True
            mnuReportsCompanyHolidayReport.Enabled = True
            mnuReportsEmployee.Enabled = True
            mnuReportsPayperiod.Enabled = True
            mnuReportsYearend.Enabled = True
            'FBI
            mnuAdminFBI.Enabled = True
        End If

        'Admin menu
        If gobjGlobalData.CurrentUser.Supervisor = True Then
            ' Supervisor rights enable the listed admin items, and the two personnel manager items
            ' also need the variant's EnableVPLink. Items 16, 11 and 6, among others, are
            ' rewritten later by the backup, tree-selection and PIN-group blocks.
            mnuAdmin(1).Enabled = True
            mnuAdmin(3).Enabled = True
            mnuAdmin(4).Enabled = True
            mnuAdmin(5).Enabled = True
            mnuAdmin(9).Enabled = True
            mnuAdmin(11).Enabled = True
            If gobjGlobalData.CurrentVariant.EnableVPLink = True Then
                mnuAdminPersonnelManager(2).Enabled = True
                mnuAdminPersonnelManager(3).Enabled = True
            Else
                mnuAdminPersonnelManager(2).Enabled = False
                mnuAdminPersonnelManager(3).Enabled = False
            End If
            mnuAdmin(16).Enabled = True
            mnuAdmin(20).Enabled = True
            mnuAdmin(22).Enabled = True
            mnuAdmin(23).Enabled = True
            mnuAdmin(28).Enabled = True
            mnuAdmin(7).Enabled = True
            mnuAdmin(6).Enabled = True
        Else
            ' Non-supervisors lose these items except mnuAdmin(9), which is enabled in both
            ' branches. mnuAdminFBI is cleared here as well, but the FBIAllowed block below sets
            ' it again.
            mnuAdminFBI.Enabled = False
            mnuAdmin(1).Enabled = False
            mnuAdmin(3).Enabled = False
            mnuAdmin(4).Enabled = False
            mnuAdmin(5).Enabled = False
            mnuAdmin(9).Enabled = True
            mnuAdmin(11).Enabled = False
            mnuAdminPersonnelManager(2).Enabled = False
            mnuAdminPersonnelManager(3).Enabled = False
            mnuAdmin(16).Enabled = False
            mnuAdmin(20).Enabled = False
            mnuAdmin(22).Enabled = False
            mnuAdmin(23).Enabled = False
            mnuAdmin(28).Enabled = False
            mnuAdmin(7).Enabled = False
            mnuAdmin(6).Enabled = False

        End If

        ' BackupAllowed overrides the supervisor setting for mnuAdmin(16): a supervisor without
        ' backup rights loses the item, and a non-supervisor with backup rights gains it.
        If gobjGlobalData.CurrentUser.BackupAllowed = True Then
            mnuAdmin(16).Enabled = True
        Else
            mnuAdmin(16).Enabled = False
        End If

        If Not gobjGlobalData.CurrentUserCompany Is Nothing = True Then
            ' EnableByUserCompany is called again after the bureau and RTI company blocks.
            ' Whatever it sets there is applied on top of those blocks, and this first call
            ' affects only items nothing in between rewrites.
            Call EnableByUserCompany()
        End If

        ' After the user-company pass, CyneTec mode forces the FBI admin menu off and QPay mode
        ' re-enables employee maintenance items 1 and 5. Both are decided again further down.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            'cynetec mode

            mnuAdminFBI.Enabled = False

        ElseIf gobjGlobalData.CurrentUser.QPayMode = True Then
            'qpay mode

            mnuEmployeeMaintenance(1).Enabled = True
            mnuEmployeeMaintenance(5).Enabled = True
        End If

        ' While a multi-period calculation is set, the mode option buttons are left untouched.
        ' Setting optCyneTec.Checked can raise the radio button's CheckedChanged event.
        If gobjGlobalData.MultiPeriodCalc = False Then
            If gobjGlobalData.CurrentUser.QPayModeAllowed Then
                optQPay.Enabled = True
            Else
                optQPay.Enabled = False
                optCyneTec.Checked = True
            End If
        End If

        ' The conversion item is shown only for the vtGalraliaTALMEVIKPayroll variant. The HR
        ' toolkit items below follow the opposite rule.
        If Not gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
            mnuAdminDataConversion(5).Visible = False
        Else
            mnuAdminDataConversion(5).Visible = True
        End If

        'MGEDEV-1235
        'MGEDEV-3553
        If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
            mnuAdminExportHRToolkit.Visible = False
            mnuEmployeeImportHRToolkit.Visible = False
        Else
            mnuAdminExportHRToolkit.Visible = True
            mnuEmployeeImportHRToolkit.Visible = True
        End If

        ' Dir returns an empty string when the year-end converter executable is not in the
        ' application folder. The conversion item can then still be visible, but it is disabled.
        If Dir(My.Application.Info.DirectoryPath & "\AccountingPlusYearEnd.exe") = "" Then
            mnuAdminDataConversion(5).Enabled = False
        End If

        ' Enabled on every call. Its caption is set further down, and the PIN-group block disables
        ' conversion items 2, 3 and 5 but never item 1.
        mnuAdminDataConversion(1).Enabled = True


        ' When either credential is Nothing, only FBIRegistered can enable mnuFBI(6). The Nothing
        ' tests come first, so Length is read only in the Else branch, where both strings exist.
        ' Example: an empty SenderId, a set AuthenicationValue and FBIRegistered False give Length
        ' 0 on one side of the And, so the item is disabled.
        If gobjGlobalData.CurrentCompany.SenderId Is Nothing = True Or gobjGlobalData.CurrentCompany.AuthenicationValue Is Nothing = True Then
            If gobjGlobalData.FBIRegistered = True Then
                mnuFBI(6).Enabled = True
            Else
                mnuFBI(6).Enabled = False
            End If

        Else
            If gobjGlobalData.FBIRegistered = True Or (gobjGlobalData.CurrentCompany.SenderId.Length > 0 And gobjGlobalData.CurrentCompany.AuthenicationValue.Length > 0) Then
                mnuFBI(6).Enabled = True
            Else
                mnuFBI(6).Enabled = False
            End If

        End If

        'FBI user
        If gobjGlobalData.CurrentUser.FBIAllowed Then
            ' FBIAllowed replaces every earlier write to mnuAdminFBI. The CyneTec block and the
            ' licence-expiry check below can still turn it off again.
            mnuAdminFBI.Enabled = True
        Else
            mnuAdminFBI.Enabled = False
        End If

        ' mnuBureau.Visible is read as it stood before this block, so the bureau items appear only
        ' when that menu is already visible and the user is bureau or specialist in QPay mode.
        ' _mnuCompany_21, mnuBureauSetup and _mnuCompany_23 are made visible in every branch.
        If mnuBureau.Visible = True Then
            If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And gobjGlobalData.CurrentUser.QPayMode = True Then
                mnuBureau.Enabled = True
                mnuBureauReports.Visible = True
                mnuReportsSeparator2.Visible = True
                _mnuCompany_21.Visible = True
                mnuBureauSetup.Visible = True
                _mnuCompany_23.Visible = True
                mnuCompany(24).Visible = True
                mnuEmployeeMaintenance(11).Visible = True
                ToolStripMenuItem1.Visible = True
                SecondPaymentToolStripMenuItem.Visible = True

                ' Second-payment items are enabled only for a LastPayStatus of 3. The EmployeeEdit
                ' block and the leave-date block below overwrite both Enabled values.
                If gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                    mnuEmployeeMaintenance(11).Enabled = True
                    SecondPaymentToolStripMenuItem.Enabled = True
                Else
                    mnuEmployeeMaintenance(11).Enabled = False
                    SecondPaymentToolStripMenuItem.Enabled = False
                End If
            Else
                mnuBureau.Enabled = False
                mnuBureauReports.Visible = False
                mnuReportsSeparator2.Visible = False
                mnuReportPayandBill.Visible = False
                mnuReportsSeparator1.Visible = False
                _mnuCompany_21.Visible = True
                mnuBureauSetup.Visible = True
                _mnuCompany_23.Visible = True
                mnuCompany(24).Visible = False
                mnuEmployeeMaintenance(11).Visible = False
                ToolStripMenuItem1.Visible = False
                SecondPaymentToolStripMenuItem.Visible = False
            End If
        Else
            mnuBureau.Enabled = False
            mnuBureauReports.Visible = False
            mnuReportsSeparator2.Visible = False
            _mnuCompany_21.Visible = True
            mnuBureauSetup.Visible = True
            _mnuCompany_23.Visible = True
            mnuCompany(24).Visible = False
            mnuEmployeeMaintenance(11).Visible = False
            ToolStripMenuItem1.Visible = False
            SecondPaymentToolStripMenuItem.Visible = False
        End If

        ' mnuCompany(25) is shown only for bureau or specialist users in QPay mode; its Enabled
        ' state comes from the supervisor block further down. The RTI item set here is recomputed
        ' later from the configuration's RTIEnabled flag.
        If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And gobjGlobalData.CurrentUser.QPayMode = True Then
            mnuCompany(25).Visible = True
            SetCompaniesToRTIEnabledToolStripMenuItem.Enabled = True
        Else
            mnuCompany(25).Visible = False
            SetCompaniesToRTIEnabledToolStripMenuItem.Enabled = False

        End If

        '======================================================
        ' TALMEVIK-83
        '======================================================
        ' User Company Access
        '======================================================
        If Not gobjGlobalData.CurrentUserCompany Is Nothing = True Then
            ' Second user-company pass, followed by the toolbar button pass. Both run only when a
            ' UserCompany record is loaded for the current user.
            Call EnableByUserCompany()
            Call EnableButtonsByUserCompany()
        End If

        ' Toolbar item 7's Enabled state was set by the mode blocks. Here it is shown only for
        ' bureau or specialist users, and the lite UI-style check near the end can hide it again.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            tbrMain.Items(7).Visible = True
        Else
            tbrMain.Items(7).Visible = False
        End If

        ' The global reports menu and mnuCompany(29) need bureau or specialist rights together
        ' with QPay mode. Every other user has them hidden or disabled.
        If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And gobjGlobalData.CurrentUser.QPayMode = True Then
            mnuGlobalReportsMenu.Visible = True
            mnuReportsSeparator3.Visible = True
            mnuCompany(29).Enabled = True
        Else
            mnuCompany(29).Enabled = False
            mnuGlobalReportsMenu.Visible = False
            mnuReportsSeparator3.Visible = False

            '=========================================
            'TALMEVIK-899 Disable reports for alretix and lite
            '=========================================
            If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantLite Or _
               gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Or _
                gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantVelmeRa Then

                ' For the lite, Galralia and VelmeRa variants the Else branch also hides reports
                ' separator 2, on top of the global reports menu.
                mnuGlobalReportsMenu.Visible = False
                mnuReportsSeparator2.Visible = False

            End If
            '=========================================
        End If

        ' With EOYStatus "S", mnuFBI(5) follows P38ADue on the first P35Detail row for the
        ' company, and a failed lookup disables it. Any other status enables it. The company
        ' RTIEnabled block below overrides this result.
        If gobjGlobalData.CurrentCompany Is Nothing Then
            mnuFBI(5).Enabled = False
        Else
            If gobjGlobalData.CurrentCompany.EOYStatus = "S" Then
                'check P38A Due
                objP35Details = New VELRERIX.clsP35Details()

                ' TorteTecSelectEntityByFK fills objP35Details with the rows whose Company key
                ' matches and returns True on success. The first row is then read as index 1.
                blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", gobjGlobalData.CurrentCompany.PKCompany, objP35Details, "")

                If blnResult = True Then
                    If objP35Details(1).P38ADue = True Then
                        mnuFBI(5).Enabled = True
                    Else
                        mnuFBI(5).Enabled = False
                    End If
                Else
                    mnuFBI(5).Enabled = False
                End If
            Else
                mnuFBI(5).Enabled = True
            End If

        End If

        '======================================================
        ' TALMEVIK-83
        '======================================================
        ' Edit Company & Company P11D
        '======================================================
        If gobjGlobalData.CurrentCompany Is Nothing Then
            ' Edit-company and P11D items follow the EmployeeEdit right on the user's record for
            ' this company, which ReturnUserCompany fills. When it returns False, all these items
            ' keep their earlier state, and so do mnuBureau and batch item 9.
            mnuCompany(13).Enabled = False
            mnuCompany(24).Enabled = False
            mnuEmployeeMaintenance(5).Enabled = False
            mnuEmployeeMaintenance(11).Enabled = False
            mnuEmployeeMaintenance(14).Enabled = False
        Else
            If ReturnUserCompany(objUserCompany, gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.PKUser) = True Then
                If objUserCompany.EmployeeEdit = True Then
                    mnuCompany(13).Enabled = True
                    mnuCompany(24).Enabled = True
                    mnuEmployeeMaintenance(5).Enabled = True
                    mnuEmployeeMaintenance(11).Enabled = True
                    mnuEmployeeMaintenance(14).Enabled = True
                Else
                    mnuCompany(13).Enabled = False
                    mnuCompany(24).Enabled = False
                    mnuEmployeeMaintenance(5).Enabled = False
                    mnuEmployeeMaintenance(11).Enabled = False
                    mnuEmployeeMaintenance(14).Enabled = False
                End If

                ' mnuBureau is enabled here for bureau or specialist users in QPay mode. The
                ' user-record scan below can still disable it, but never enables it.
                If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuBureau.Enabled = True
                Else
                    mnuBureau.Enabled = False
                End If

                ' Batch item 9 also needs CompanyEdit on the same user-company record. VB And
                ' evaluates every operand, so CompanyEdit is read even when the earlier conditions
                ' are already False.
                If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And gobjGlobalData.CurrentUser.QPayMode = True And objUserCompany.CompanyEdit = True Then
                    mnuBatchMaintenance(9).Enabled = True
                Else
                    mnuBatchMaintenance(9).Enabled = False

                End If
            End If
        End If

        ' Combined with the CyneTec block just below, mnuCompanyIR(20) ends up enabled only for a
        ' supervisor in QPay mode.
        If gobjGlobalData.CurrentUser.Supervisor = True Then
            mnuCompanyIR(20).Enabled = True
            ' mnuCompany(25) follows the supervisor right, but the PIN-group block below can still
            ' disable it.
            mnuCompany(25).Enabled = True
        Else
            mnuCompanyIR(20).Enabled = False
            mnuCompany(25).Enabled = False
        End If

        If gobjGlobalData.CurrentUser.QPayMode = False Then

            ' CyneTec mode strips these QPay items again after the supervisor and user-company
            ' blocks have set them, so in that mode they always end up disabled.
            mnuCompanyIR(20).Enabled = False
            mnuEmployeeMaintenance(1).Enabled = False
            mnuEmployeeMaintenance(5).Enabled = False
            mnuAdminFBI.Enabled = False

        End If


        '=========================================
        'TALMEVIK-899
        '=========================================
        If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantLite Or _
            gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Or _
            gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantVelmeRa Then
            ' Help item 6 is hidden for these three variants and left as it was for every other
            ' variant.
            mnuHelp(6).Visible = False

        End If
        '=========================================

        objUserCompanys = New VELRERIX.clsUserCompanys

        ' Scans the company's user records for the current user. If the first match lacks
        ' EmployeeEdit, mnuBureau is disabled. A failed lookup or no match keeps the earlier
        ' value, and this scan never enables the item.
        If gobjGlobalData.CurrentCompany Is Nothing Then
            mnuBureau.Enabled = False
        Else
            If gobjVELRERIX.TorteTecSelectUserCompanysForCompany(gobjGlobalData.CurrentCompany.PKCompany, objUserCompanys) = True Then
                objUserCompany = New VELRERIX.clsUserCompany

                ' For Each assigns each record to objUserCompany, replacing the instance created
                ' just above; Exit For stops at the first record for this user.
                For Each objUserCompany In objUserCompanys.CollectionObj

                    If objUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                        If objUserCompany.EmployeeEdit = False Then
                            mnuBureau.Enabled = False
                        End If
                        Exit For
                    End If

                Next
            End If
        End If

        'GALRALIA - Turn Off Costings
        objCompanyExtension = New VELRERIX.clsCompanyExtensions

        ' Costings equal to 1 on the first CompanyExtension row enables mnuCompany(30). Any other
        ' value, a failed lookup or no company disables it, and the PIN-group block can disable it
        ' again.
        If gobjGlobalData.CurrentCompany Is Nothing Then
            mnuCompany(30).Enabled = False
        Else
            blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtension, "")
            If blnResult = True Then
                If objCompanyExtension(1).Costings = 1 Then
                    mnuCompany(30).Enabled = True
                Else
                    mnuCompany(30).Enabled = False
                End If
            Else
                mnuCompany(30).Enabled = False
            End If
        End If

        'TALMEVIK-1400 - P45 Plain paper menu item
        mnuEmployeeP45PlainPaper.Enabled = True
        P45PlainPaperToolStripMenuItem.Enabled = True

        ' The update item mnuAdmin(40) can be enabled only when a downloaded version path is
        ' recorded; an empty path disables it straight away.
        If gobjGlobalData.CurrentConfiguration.LatestDownloadedVersion <> "" Then
            strTempVersion = gobjGlobalData.CurrentConfiguration.LatestDownloadedVersion
            If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
                ' InStr gives the 1-based position of the downloads folder text within the
                ' upper-cased path, or 0 when that text is absent. The folder searched depends on
                ' whether the variant is Galralia.
                intCarryOver = InStr(strTempVersion.ToUpper, "DOWNLOADS\GALRALIA", CompareMethod.Binary)
            Else
                intCarryOver = InStr(strTempVersion.ToUpper, "DOWNLOADS\TALMEVIK", CompareMethod.Binary)
            End If
            intSetupPosition = InStr(strTempVersion, "Setup.exe", CompareMethod.Binary)
            ' Mid takes four characters of the original path, starting 14 positions after the
            ' match, and the last two are parsed as the downloaded version. Non-digit characters
            ' make CInt raise, which ends in MsgError. If there was no match, Mid starts at
            ' position 14 of the path.
            strTempVersion = Mid(strTempVersion, intCarryOver + 14, 4)
            intDownloadedVersion = CInt(strTempVersion.Substring(2, 2))
            lngMinorVersion = 0
            ' intMajorVersion is assigned nowhere else in this method, so the comparison below
            ' uses the value it has after this call.
            strExeVersion = EXEMajorMinorVersion(intMajorVersion, lngMinorVersion)
            ' Example: a parsed download of 18 against a major version of 17 enables the update
            ' item for a supervisor. An equal or lower number, or a non-supervisor user, disables
            ' it.
            If gobjGlobalData.CurrentUser.Supervisor = True And intDownloadedVersion > intMajorVersion And Len(strTempVersion) > 0 Then
                mnuAdmin(40).Enabled = True
            Else
                mnuAdmin(40).Enabled = False
            End If
        Else
            mnuAdmin(40).Enabled = False
        End If

        '2007/02/20
        If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantInternal Then

            ' Help item 8, and for supervisors the web-link item mnuAdmin(2), are available only
            ' in the internal variant. Every other variant disables both.
            mnuHelp(8).Enabled = True

            If gobjGlobalData.CurrentUser.Supervisor = True Then
                mnuAdmin(2).Enabled = True
            Else
                mnuAdmin(2).Enabled = False
            End If
        Else
            mnuHelp(8).Enabled = False

            mnuAdmin(2).Enabled = False ' Web link maintenance should not be enabled like that. Surely it is supervisor only function.
        End If

        'Reports
        If gobjGlobalData.CurrentUser.QPayMode = True Then
            ' In QPay mode with no current employee, the P14 and P60 items are disabled. A
            ' subcontractor gets employee maintenance item 3 and loses the P45, declaration, P14
            ' and P60 items; any other employee gets the reverse. In CyneTec mode these items keep
            ' their earlier state.
            If gobjGlobalData.CurrentEmployee Is Nothing = True Then
                mnuReportsYearendP14.Enabled = False
                mnuReportsYearendP14Duplicate.Enabled = False
                mnuReportsYearendP60.Enabled = False
                mnuReportsYearendP60PSeal.Enabled = False
                mnuReportsYearendP60HandSeal.Enabled = False

            Else
                'Reports
                If gobjGlobalData.CurrentEmployee.Subcontractor = True Then
                    mnuEmployeeMaintenance(3).Enabled = True
                    mnuReportsEmployeeP45.Enabled = False
                    mnuReportsEmployeeP45Starter.Enabled = False
                    mnuReportsEmployeeDeclaration.Enabled = False
                    mnuReportsYearendP14.Enabled = False
                    mnuReportsYearendP14Duplicate.Enabled = False
                    mnuReportsYearendP60.Enabled = False
                    mnuReportsYearendP60PSeal.Enabled = False
                    mnuReportsYearendP60HandSeal.Enabled = False
                Else
                    mnuEmployeeMaintenance(3).Enabled = False
                    mnuReportsEmployeeP45Starter.Enabled = True
                    mnuReportsEmployeeDeclaration.Enabled = True
                    mnuReportsYearendP14.Enabled = True
                    mnuReportsYearendP14Duplicate.Enabled = True
                    mnuReportsYearendP60.Enabled = True
                    mnuReportsYearendP60PSeal.Enabled = True
                    mnuReportsYearendP60HandSeal.Enabled = True
                End If
            End If
        End If

        ' Outside the lite variant, the database setup item and ToolStripMenuItem8 are shown; the
        ' lite variant hides both.
        If Not gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantLite Then
            GalraliaDatabaseSetupToolStripMenuItem.Visible = True
            ToolStripMenuItem8.Visible = True
        Else
            GalraliaDatabaseSetupToolStripMenuItem.Visible = False
            ToolStripMenuItem8.Visible = False
        End If

        If gobjGlobalData.CurrentUser.Supervisor = True Then
            _mnuCompanyBulkPassword.Enabled = True
        Else
            _mnuCompanyBulkPassword.Enabled = False
        End If

        ' Without a company both journal exports are disabled. A GALRALIACompanyDatabaseID greater
        ' than 0 enables both.
        If gobjGlobalData.CurrentCompany Is Nothing = True Then
            mnuReportsPayperiodExportJournals.Enabled = False
            mnuReportsPayperiodRemittanceadviceExportMBSJournals.Enabled = False
        Else
            ' When GALRALIACompanyDatabaseID is zero or less, only the MBS journal item is
            ' disabled. The other journal export keeps its earlier state.
            If gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID > 0 Then
                mnuReportsPayperiodExportJournals.Enabled = True
                mnuReportsPayperiodRemittanceadviceExportMBSJournals.Enabled = True
            Else
                mnuReportsPayperiodRemittanceadviceExportMBSJournals.Enabled = False
            End If
        End If

        ' Subcontractor details are enabled only for a current employee flagged as a
        ' subcontractor. Their visibility is set separately by the mode block further down.
        If gobjGlobalData.CurrentEmployee Is Nothing = True Then
            SubcontractorDetailsToolStripMenuItem.Enabled = False
        Else
            If gobjGlobalData.CurrentEmployee.Subcontractor = True Then
                SubcontractorDetailsToolStripMenuItem.Enabled = True
            Else
                SubcontractorDetailsToolStripMenuItem.Enabled = False
            End If
        End If

        ' Leaver items follow LeaveDate. Any value other than the sentinel date literal counts as
        ' a leaver, which enables the P45 items and disables second payment. With no employee, or
        ' the sentinel date, the P45 items are off and second payment is on.
        If gobjGlobalData.CurrentEmployee Is Nothing = True Then
            P451LeaversCertificateToolStripMenuItem.Enabled = False
            mnuEmployeeP45PlainPaper.Enabled = False
            P45PlainPaperToolStripMenuItem.Enabled = False
            P45PlainPaperToolStripMenuItem.Enabled = False
            P453StarterToolStripMenuItem.Enabled = False
            mnuReportsEmployeeP45.Enabled = False
            mnuReportsEmployeeP45Starter.Enabled = False
            SecondPaymentToolStripMenuItem.Enabled = True
        Else
            If Not gobjGlobalData.CurrentEmployee.LeaveDate = #1/1/1800# Then
                P451LeaversCertificateToolStripMenuItem.Enabled = True
                mnuEmployeeP45PlainPaper.Enabled = True
                P45PlainPaperToolStripMenuItem.Enabled = True
                P45PlainPaperToolStripMenuItem.Enabled = True
                P453StarterToolStripMenuItem.Enabled = True
                mnuReportsEmployeeP45.Enabled = True
                mnuReportsEmployeeP45Starter.Enabled = True
                SecondPaymentToolStripMenuItem.Enabled = False
            Else
                P451LeaversCertificateToolStripMenuItem.Enabled = False
                mnuEmployeeP45PlainPaper.Enabled = False
                P45PlainPaperToolStripMenuItem.Enabled = False
                P45PlainPaperToolStripMenuItem.Enabled = False
                P453StarterToolStripMenuItem.Enabled = False
                mnuReportsEmployeeP45.Enabled = False
                mnuReportsEmployeeP45Starter.Enabled = False
                SecondPaymentToolStripMenuItem.Enabled = True
            End If
        End If
        ' The P45 starter items are then recomputed from P45GP: a nonzero value enables both and
        ' zero disables both. This overwrites what the leave-date block just set.
        If gobjGlobalData.CurrentCompany Is Nothing = True Then
            P453StarterToolStripMenuItem.Enabled = False
            mnuReportsEmployeeP45Starter.Enabled = False
        Else


            If gobjGlobalData.CurrentEmployee.P45GP <> 0 Then
                P453StarterToolStripMenuItem.Enabled = True
                mnuReportsEmployeeP45Starter.Enabled = True
            Else
                P453StarterToolStripMenuItem.Enabled = False
                mnuReportsEmployeeP45Starter.Enabled = False
            End If
        End If
        ' CyneTec mode hides the employee, leaver and year-end popup items and QPay mode shows
        ' them. Only visibility is set here, so an item hidden in CyneTec mode may still be
        ' Enabled from the blocks above.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            'Menu items
            EmployeeMaintenanceToolStripMenuItem.Visible = False
            OpenAndPayEmployeeToolStripMenuItem.Visible = False
            ClosePayPeriodToolStripMenuItem.Visible = False

            'Employee Maintenance
            EmployeeMaintenanceToolStripMenuItem.Visible = False
            EmployeeRecordCardToolStripMenuItem.Visible = False
            EmployeeNotesToolStripMenuItem.Visible = False
            SubcontractorDetailsToolStripMenuItem.Visible = False
            'Leaver
            PayrollLabels635X381mmX21ToolStripMenuItem.Visible = False
            PayrollLabels635X466mmX18ToolStripMenuItem.Visible = False
            P11DeductionSheetNICToolStripMenuItem.Visible = False
            P45PlainPaperToolStripMenuItem.Visible = False
            P451LeaversCertificateToolStripMenuItem.Visible = False
            P453StarterToolStripMenuItem.Visible = False
            P46DeclarationToolStripMenuItem.Visible = False
            'Year end
            P60CertificatesToolStripMenuItem.Visible = False
            P60HandsealToolStripMenuItem.Visible = False
            P60PressureSealToolStripMenuItem.Visible = False
            ElectronicP60ToolStripMenuItem1.Visible = False
            ToolStripMenuItem2.Visible = False
            ToolStripMenuItem3.Visible = False
            ToolStripMenuItem4.Visible = False
            P11DeductionSheetNICToolStripMenuItem.Visible = False
            P11DeductionSheetTaxToolStripMenuItem.Visible = False
            P11DeductionSheetComboToolStripMenuItem.Visible = False
            ToolStripMenuItem5.Visible = False
            ToolStripMenuItem6.Visible = False
            ToolStripMenuItem7.Visible = False

        Else
            'Menu items
            EmployeeMaintenanceToolStripMenuItem.Visible = True
            OpenAndPayEmployeeToolStripMenuItem.Visible = True
            ClosePayPeriodToolStripMenuItem.Visible = True

            'Employee Maintenance
            EmployeeMaintenanceToolStripMenuItem.Visible = True
            EmployeeRecordCardToolStripMenuItem.Visible = True
            EmployeeNotesToolStripMenuItem.Visible = True
            SubcontractorDetailsToolStripMenuItem.Visible = True
            'Leaver
            PayrollLabels635X381mmX21ToolStripMenuItem.Visible = True
            PayrollLabels635X466mmX18ToolStripMenuItem.Visible = True
            P11DeductionSheetNICToolStripMenuItem.Visible = True
            P45PlainPaperToolStripMenuItem.Visible = True
            P451LeaversCertificateToolStripMenuItem.Visible = True
            P453StarterToolStripMenuItem.Visible = True
            P46DeclarationToolStripMenuItem.Visible = True
            'Year end
            P60CertificatesToolStripMenuItem.Visible = True
            P60HandsealToolStripMenuItem.Visible = True
            P60PressureSealToolStripMenuItem.Visible = True
            ElectronicP60ToolStripMenuItem1.Visible = True
            ToolStripMenuItem2.Visible = True
            ToolStripMenuItem3.Visible = True
            ToolStripMenuItem4.Visible = True
            P11DeductionSheetNICToolStripMenuItem.Visible = True
            P11DeductionSheetTaxToolStripMenuItem.Visible = True
            P11DeductionSheetComboToolStripMenuItem.Visible = True
            ToolStripMenuItem5.Visible = True
            ToolStripMenuItem6.Visible = True
            ToolStripMenuItem7.Visible = True

        End If

        'Global menu items. Some need company loaded
        tvw = ofs("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        ' With no tree node selected, reports, FBI item 9, the EPS status report, auto-enrolment
        ' main and admin items 11 and 12 are disabled. Selecting a node enables the first four but
        ' leaves admin items 11 and 12 as the earlier blocks set them.
        If tvw.SelectedNode Is Nothing Then
            mnuReports.Enabled = False
            mnuFBI(9).Enabled = False
            mnuAdminEPSPayrollStatusReport.Enabled = False
            mnuAdmin(11).Enabled = False
            mnuAdmin(12).Enabled = False
            mnuAutoEnrolmentMain.Enabled = False
        Else
            mnuReports.Enabled = True
            mnuFBI(9).Enabled = True
            mnuAdminEPSPayrollStatusReport.Enabled = True
            mnuAutoEnrolmentMain.Enabled = True
        End If

        ' The caption of conversion item 1 is reset to this fixed text on every call.
        mnuAdminDataConversion(1).Text = "&Convert 1617 to 1718..."

        ' Disable RTI Indicator & Submisson menu items
        If gobjGlobalData.CurrentConfiguration.RTIEnabled = True And (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) Then
            SetCompaniesToRTIEnabledToolStripMenuItem.Enabled = True
        Else
            SetCompaniesToRTIEnabledToolStripMenuItem.Enabled = False
        End If

        ' _mnuCompany_31 is shown only when _mnuCompany_30 is already visible and all five RTI and
        ' employee conditions hold. VB And evaluates every condition, including the two employee
        ' properties. The employee and popup RTI submission items follow the same conditions.
        If gobjGlobalData.CurrentCompany Is Nothing = True Then
            _mnuCompany_31.Visible = False

        Else
            'RTI is enabled and feature is available and ftrue fp45 issued and not FPS
            If gobjGlobalData.CurrentConfiguration.RTIEnabled = True _
                And gobjGlobalData.CurrentUser.FBIAllowed = True _
                And gobjGlobalData.CurrentCompany.RTIEnabled = True _
                And gobjGlobalData.CurrentEmployee.FPSSubmitted = False _
                And gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                If _mnuCompany_30.Visible = False Then
                    _mnuCompany_31.Visible = False
                Else
                    _mnuCompany_31.Visible = True
                End If

                mnuEmployeeSubmitRTI.Enabled = True
                mnuPopupSubmitRTI.Enabled = True
            Else
                _mnuCompany_31.Visible = False
                mnuEmployeeSubmitRTI.Enabled = False
                mnuPopupSubmitRTI.Enabled = False
            End If
        End If

        'Disable Submit RTI FPS whena ll employees are either closed or unpaid and no fps have been submitted yet
        If gobjGlobalData.CurrentCompany Is Nothing = True Then
            mnuCompanySubmitRTIFPS.Enabled = False
        Else
            ' For an RTI-enabled company and a user with FBI rights, the result of
            ' RTIAllEmployeesAreClosedorUnpaid for the company decides the company FPS item;
            ' otherwise the item is disabled.
            If gobjGlobalData.CurrentCompany.RTIEnabled = True And gobjGlobalData.CurrentUser.FBIAllowed Then

                blnSubmitFPSAllowable = RTIAllEmployeesAreClosedorUnpaid(gobjGlobalData.CurrentCompany.PKCompany)

                If blnSubmitFPSAllowable = True Then
                    mnuCompanySubmitRTIFPS.Enabled = True
                Else
                    mnuCompanySubmitRTIFPS.Enabled = False
                End If


            Else
                mnuCompanySubmitRTIFPS.Enabled = False
            End If
        End If

        ' The company's RTIEnabled flag overrides the P38A-based value of mnuFBI(5) set above, and
        ' also drives the status report, null return and FBI 12 items. When RTI is enabled all
        ' five are disabled, otherwise all five are enabled.
        If gobjGlobalData.CurrentCompany.RTIEnabled = True Then
            mnuFBI(5).Enabled = False
            mnuStatusReports(4).Enabled = False
            NotifyNullReturnToolStripMenuItem.Enabled = False
            _mnuStatusReports_1.Enabled = False
            _mnuFBI_12.Enabled = False
        Else
            mnuFBI(5).Enabled = True
            mnuStatusReports(4).Enabled = True
            NotifyNullReturnToolStripMenuItem.Enabled = True
            _mnuStatusReports_1.Enabled = True
            _mnuFBI_12.Enabled = True
        End If

        ' Drops the first five characters of the tax year text. For a value of the form
        ' "yyyy/yyyy" this leaves the second year.
        strYear = gobjGlobalData.TaxYear.Substring(5)

        If gobjGlobalData.CurrentConfiguration.RTIEnabled = True Then
            ' Builds day 20, month 04 of that year with mstrDateSeparator and parses it with
            ' Date.Parse, which follows the current culture's date order. Once today is past that
            ' date, the employee, popup and company RTI submission items are disabled.
            strYear = "20" & mstrDateSeparator & "04" & mstrDateSeparator & strYear

            dtmToday = Date.Parse(strYear)
            If Today > dtmToday Then
                mnuEmployeeSubmitRTI.Enabled = False
                mnuPopupSubmitRTI.Enabled = False
                mnuCompanySubmitRTIFPS.Enabled = False
            End If
        End If

        ' Bureau and specialist users get the pay spreadsheet popup and the global RTI items. The
        ' bureau block below disables the global RTI items again for bureau users.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            mnuPopupPaySpreadsheet.Enabled = True
            mnuFBIGlobalRTI.Enabled = True
            mnuFBIGlobalRTIFPS.Enabled = True
            mnuFBIGlobalRTIEPS.Enabled = True
        Else
            mnuPopupPaySpreadsheet.Enabled = False
            mnuFBIGlobalRTI.Enabled = False
            mnuFBIGlobalRTIFPS.Enabled = False
            mnuFBIGlobalRTIEPS.Enabled = False
        End If

        '=========================================
        'TALMEVIK-859
        '=========================================
        'Disable Enable Admin P35 Menu for ALRETIX
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString = 8005 Or
            gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 Or
            gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 Or
            (gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True) Then
            ' The first comparison converts the PIN group's string form to a number to compare
            ' with 8005. For these PIN groups, or a lite demo, a long list of company, employee,
            ' report, FBI, calculator and admin items is disabled whatever was set above; nothing
            ' in this block enables an item.
            mnuCompany(3).Enabled = False
            mnuCompany(9).Enabled = False
            mnuCompany(5).Enabled = False
            mnuCompany(13).Enabled = False
            mnuCompany(14).Enabled = False
            mnuCompany(16).Enabled = False
            mnuBureauSetup.Enabled = False
            mnuCompany(24).Enabled = False
            mnuCompany(25).Enabled = False
            mnuCompany(29).Enabled = False
            mnuCompany(30).Enabled = False

            'Employee menu
            mnuEmployeeMaintenance(11).Enabled = False
            mnuEmployeePAYEDesktopViewer.Enabled = False
            mnuEmployeeImportHRToolkit.Enabled = False
            'General reports
            mnuReportsCompany.Enabled = False
            mnuReportsCompanyCompany.Enabled = False
            mnuReportsCompanyDepartment.Enabled = False
            mnuReportsCompanyLocation.Enabled = False
            mnuReportsCompanyDivision.Enabled = False
            mnuReportsCompanyGLCode.Enabled = False
            mnuReportsCompanyEmployeeStatus.Enabled = False
            mnuReportsCompanyEmployeeList.Enabled = False
            mnuReportsCompanySubcontratorDetails.Enabled = False
            mnuReportsCompanyAddsanddeds.Enabled = False
            mnuReportsCompanyPension.Enabled = False
            mnuReportsCompanyAEOSummary.Enabled = False
            mnuReportsCompanyDecrementingBalanceSummary.Enabled = False
            mnuReportsCompanyPayrates.Enabled = False
            mnuReportsCompanyHolidayReport.Enabled = False
            mnuReportsCompanyGLExport.Enabled = False
            mnuReportsCompanyTaxNIYearToDate.Enabled = False
            mnuReportsCompanyStatutoryYearToDate.Enabled = False
            mnuReportsCompanyP45YearToDate.Enabled = False
            mnuReportsCompanyTaxYearToDate.Enabled = False
            mnuReportsCompanyNIYearToDate.Enabled = False
            mnuReportsCompanyNIYearToDate.Enabled = False
            mnuReportsCompanyNIYearToDate.Enabled = False
            'Employee Reports
            mnuReportsEmployeeNewrecordcard.Enabled = False
            mnuReportsEmployeeRecordcard.Enabled = False
            mnuReportsEmployeeEmployeNotes.Enabled = False
            mnuReportsEmployeeEmployeEmail.Enabled = False
            mnuReportsPayHistory.Enabled = False
            mnuReportsEmployeeCalculationaudit.Enabled = False
            mnuReportsEmployeePayrolllabels38mm.Enabled = False
            mnuReportsEmployeePayrolllabels46mm.Enabled = False
            mnuReportsEmployeeP45.Enabled = False
            mnuEmployeeP45PlainPaper.Enabled = False
            mnuReportsEmployeeP45Starter.Enabled = False
            mnuReportsEmployeeDeclaration.Enabled = False
            mnuReportsEmployeeAddDedAnalysis.Enabled = False
            mnuReportsEmployeeDetailedDecBalance.Enabled = False
            mnuReportsEmployeeAbsenceByType.Enabled = False
            PDVChangesToolStripMenuItem1.Enabled = False


            'End reports
            mnuReportsPayperiodPayrolllabels38mm.Enabled = False
            mnuReportsPayperiodPayrolllabels.Enabled = False
            mnuReportsPayperiodPaymethod.Enabled = False
            mnuReportsPayperiodAddsanddeds.Enabled = False
            mnuReportsPayperiodDeplocdiv.Enabled = False
            mnuReportsPayperiodGLReport.Enabled = False
            mnuReportsPayperiodPensionDetails.Enabled = False
            mnuReportsPayperiodPaymentSummary.Enabled = False
            mnuReportsPayperiodPaymentList.Enabled = False
            mnuReportsPayperiodAbsence.Enabled = False
            mnuReportsPayperiodAutomatedReports.Enabled = False
            mnuReportsPayperiodExportJournals.Enabled = False
            CMECReportToolStripMenuItem.Enabled = False
            mnuReportsPayperiodRemittanceadvicePAYIR.Enabled = False
            mnuReportsPayperiodExportJournals.Enabled = False
            ExportPayrollJournalsToMBSToolStripMenuItem.Enabled = False
            ExportJournalsToSage50AccountsToolStripMenuItem.Enabled = False
            'End RTI and all the rest
            mnuFBI(7).Enabled = False
            mnuFBI(11).Enabled = False
            mnuFBI(12).Enabled = False
            mnuFBIGlobalRTI.Enabled = False
            mnuFBIGlobalRTIFPS.Enabled = False
            mnuFBIGlobalRTIEPS.Enabled = False

            'End calculator list
            mnuCalculator.Enabled = False
            'End admin list
            mnuAdmin(5).Enabled = False
            mnuAdmin(6).Enabled = False
            mnuAdmin(9).Enabled = False
            mnuAdmin(11).Enabled = False
            mnuAdmin(12).Enabled = False
            mnuAdmin(14).Enabled = False
            mnuAdmin(20).Enabled = False
            mnuAdmin(23).Enabled = False
            mnuAdmin(25).Enabled = False
            mnuAdmin(27).Enabled = False
            mnuAdmin(28).Enabled = False
            mnuAdmin(40).Enabled = False
            mnuAdmin(37).Enabled = False
            GalraliaDatabaseSetupToolStripMenuItem.Enabled = False
            mnuAdminDataConversion(2).Enabled = False
            mnuAdminDataConversion(3).Enabled = False
            mnuAdminDataConversion(5).Enabled = False


        End If

        '=========================================
        'TALMEVIK-899
        '=========================================
        If gobjGlobalData.Bureau = True Then
            ' Applies to Bureau only, not Specialist. It disables the global reports entries and
            ' undoes the global RTI items that the bureau-or-specialist block just enabled, so
            ' only specialists keep those.
            mnuGlobalReportsMenu.Enabled = False
            _mnuGlobaReports_4.Enabled = False
            _mnuGlobaReports_1.Enabled = False
            _mnuGlobaReports_14.Enabled = False
            _mnuGlobaReports_23.Enabled = False
            _mnuGlobaReports_29.Enabled = False

            mnuFBIGlobalRTI.Enabled = False
            mnuFBIGlobalRTIFPS.Enabled = False
            mnuFBIGlobalRTIEPS.Enabled = False

            _mnuCompany_24.Enabled = False
            mnuAutomatedReports.Enabled = False
        End If

        '=========================================
        'TALMEVIK-1066
        '=========================================
        fMain = Nothing
        ' Skipped when the PIN group's text starts with 8. Otherwise the FBI admin, company FPS
        ' and popup RTI items are disabled when today's year is at least the licence expiry year
        ' and today's month is later than the expiry month. Example: expiry in March and today in
        ' April of the same year disables them.
        dtmToday = Today()
        If Not LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 8 Then
            If Year(dtmToday) >= Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And _
               Month(Today()) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                mnuAdminFBI.Enabled = False
                mnuCompanySubmitRTIFPS.Enabled = False
                mnuPopupSubmitRTI.Enabled = False

            End If
        End If

        ' Specialists get email message maintenance and automated reports. For other users
        ' mnuAutomatedReports keeps its earlier state, which the bureau block may have disabled.
        If gobjGlobalData.Specialist = True Then
            mnuAdminEmailMessageMaintenance.Enabled = True
            mnuAutomatedReports.Enabled = True

        Else
            mnuAdminEmailMessageMaintenance.Enabled = False
        End If

        '=========================================
        ' TALMEVIK-1020
        '=========================================
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            ' Shown only when a fixed developer folder exists on drive C; the same test controls
            ' the system-date item below.
            CreateNILFPSToolStripMenuItem1.Visible = True
        Else
            CreateNILFPSToolStripMenuItem1.Visible = False
        End If

        'TALMEVIK-1411 - Allow direct FPS resubmission
        If gobjGlobalData.CurrentEmployee.FPSSubmitted = True Then
            ' Resubmission is offered only once an FPS has been submitted for the current
            ' employee.
            ResubmitFPSToolStripMenuItem.Enabled = True
        Else
            ResubmitFPSToolStripMenuItem.Enabled = False
        End If

        'MGEDEV-3329
        If gobjGlobalData.AutoEnrolmentPIN = True Then
            mnuEmployeeAssessment.Enabled = True
        Else
            mnuEmployeeAssessment.Enabled = False
        End If


        ' With the auto-enrolment PIN set, the reports, exports, NEST setup, global, retrieve and
        ' pension-sync account items are enabled, and auto-enrolment main again follows the tree
        ' selection. The assess-workers block below overrides several of these.
        If gobjGlobalData.AutoEnrolmentPIN = True Then
            mnuAutoEnrolmentReports.Enabled = True
            ExportsToolStripMenuItem.Enabled = True
            mnuNESTSchemeSetup.Enabled = True
            GlobalToolStripMenuItem.Enabled = True
            mnuRetrievePendingSubmissions.Enabled = True
            mnuAECreatePensonSyncAccount.Enabled = True
            If tvw.SelectedNode Is Nothing Then
                mnuAutoEnrolmentMain.Enabled = False
            Else
                mnuAutoEnrolmentMain.Enabled = True
            End If
        Else
            '=========================================
            ' TALMEVIK-1087
            '=========================================
            mnuAutoEnrolmentReports.Enabled = False
            mnuAutoEnrolmentMain.Enabled = False
            ExportsToolStripMenuItem.Enabled = False
            mnuNESTSchemeSetup.Enabled = False
            GlobalToolStripMenuItem.Enabled = False
            mnuRetrievePendingSubmissions.Enabled = False
            mnuAECreatePensonSyncAccount.Enabled = False

        End If

        If gobjGlobalData.AutoEnrolmentPIN = True Then
            ' Repeats the reports setting from just above; the assess-workers block below decides
            ' its final state.
            mnuAutoEnrolmentReports.Enabled = True
        Else
            mnuAutoEnrolmentReports.Enabled = False
        End If

        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            SetTALMEVIKSystemDateToolStripMenuItem.Visible = True
        Else
            SetTALMEVIKSystemDateToolStripMenuItem.Visible = False
        End If

        'Automated reports
        If gobjGlobalData.Specialist = True Then
            ' The unconditional lines further down then hide and disable automated reports setup
            ' and process for every user, so only the parent item mnuGlobalAutomatedReports keeps
            ' this value.
            mnuGlobalAutomatedReports.Enabled = True
            mnuGlobalAutomatedReportsSetup.Enabled = True
            mnuGlobalAutomatedReportsProcess.Enabled = True
        Else
            mnuGlobalAutomatedReports.Enabled = False
            mnuGlobalAutomatedReportsSetup.Enabled = False
            mnuGlobalAutomatedReportsProcess.Enabled = False
        End If

        If gobjGlobalData.CurrentCompany.EnableInvoicing = True Then
            mnuCompanyInvoicingWizard.Enabled = False
        Else
            ' The invoicing wizard is enabled only while the company does not yet have invoicing
            ' enabled.
            mnuCompanyInvoicingWizard.Enabled = True
        End If

        ' Automated Reporting is now run through the server only

        mnuGlobalAutomatedReportsSetup.Visible = False
        ' Portal and sync items start hidden and disabled on every call. The lite feature-set
        ' block below shows them again only for users with ProcessPortalUpdates.
        mnuGlobalAutomatedReportsSetup.Enabled = False
        mnuGlobalAutomatedReportsProcess.Enabled = False
        mnuGlobalAutomatedReportsProcess.Visible = False

        'disabled Portal untill completion
        mnuPortalSettings.Visible = False
        mnuPortalSettings.Enabled = False
        DownloadNewRecordsFromPortalToolStripMenuItem.Visible = False
        DownloadNewRecordsFromPortalToolStripMenuItem.Enabled = False
        ProcessUpdatesFromPortalToolStripMenuItem.Visible = False
        ProcessUpdatesFromPortalToolStripMenuItem.Enabled = False
        frmUploadPortalRecordsPendingSync.Visible = False
        frmUploadPortalRecordsPendingSync.Enabled = False
        ClearPortalLockToolStripMenuItem.Visible = False
        mnuSynchroniseAll.Visible = False
        mnuSynchroniseAll.Enabled = False
        mnuPayPeriodSynchronise.Visible = False
        mnuPayPeriodSynchronise.Enabled = False
        mnuPayPeriodSynchroniseP45s.Visible = False
        mnuPayPeriodSynchroniseP45s.Enabled = False
        mnuPayPeriodSynchronisePayslips.Visible = False
        mnuPayPeriodSynchronisePayslips.Enabled = False
        mnuYearEndSynchronise.Enabled = False
        mnuYearEndSynchronise.Visible = False
        mnuYearEndSynchroniseP60s.Enabled = False
        mnuYearEndSynchroniseP60s.Visible = False
        mnuSyncGlobal.Enabled = False
        mnuSyncGlobal.Visible = False
        mnuSynchroniseCompany.Enabled = False
        mnuSynchroniseCompany.Visible = False
        mnuSyncTalmevikInternalFeatures.Visible = False
        mnuSyncTalmevikInternalFeatures.Enabled = False

        'MGEDEV-1495 - Disable invoicing menus
        mnuAutoEnrolment_ElectronicSubmissions.Enabled = False
        ' These auto-enrolment, invoicing, activity, health-check, contact, absence and FPS-import
        ' items also start hidden. The feature-set blocks below show them for specific feature
        ' sets.
        mnuAutoEnrolment_ElectronicSubmissions_GenLife.Enabled = False
        mnuAutoEnrolment_ElectronicSubmissions.Visible = False
        mnuAutoEnrolment_ElectronicSubmissions_GenLife.Visible = False
        mnuInvoicing.Visible = False
        MyActivitiesToolStripMenuItem.Visible = False
        mnuReportsAESelectReEnrolment.Visible = False
        ToolStripSeparatorAEReenrolment.Visible = False
        mnuAEHealthCheckToolStripMenuItem.Visible = False
        BackProcessCompanyToolStripMenuItem.Visible = False 'MGEDEV-1481
        mnuManageContacts.Visible = False 'MGEDEV-1778
        mnuEmployeeAbsence.Visible = False 'MGEDEV-1236
        ImportFromFPSToolStripMenuItem.Visible = False 'MGE-48

        'MGEDEV-1232
        objPensionFund = New BRASAVEL.clsPensionFund

        'TALMEVIK-1360
        objPensionSync = New NorteTor.PensionSync.clsPensionSync

        'MGEDEV-1232 If the user has registered his ID for Pension Sync, then it should be enabled.
        strIntermediaryId = ""

        ' GetIntermediaryId returns True when an intermediary ID is registered for pension sync.
        ' Only then is the administration item enabled and each provider item checked by provider
        ' name against the current company's pension funds; otherwise all of them are disabled.
        If objPensionSync.GetIntermediaryId(strIntermediaryId) = True Then
            mnuPensionSyncAdministration.Enabled = True

            'MGEDEV-1436 Disable menu if the Pension provider is not present for this company.
            If objPensionFund.IsPensionProviderInThisCompany("Legal & General", gobjGlobalData.CurrentCompany.PKCompany) = True Then
                mnuAELegalAndGeneral.Enabled = True
            Else
                mnuAELegalAndGeneral.Enabled = False
            End If

            If objPensionFund.IsPensionProviderInThisCompany("People's Pension", gobjGlobalData.CurrentCompany.PKCompany) = True Then
                mnuAEPeoplesPension.Enabled = True
            Else
                mnuAEPeoplesPension.Enabled = False
            End If

            If objPensionFund.IsPensionProviderInThisCompany("Smart Pension", gobjGlobalData.CurrentCompany.PKCompany) = True Then
                mnuAESmartPension.Enabled = True
            Else
                mnuAESmartPension.Enabled = False
            End If

            'MGEDEV-1701
            If objPensionFund.IsPensionProviderInThisCompany("NOW:Pensions", gobjGlobalData.CurrentCompany.PKCompany) = True Then
                mnuNOWPensions.Enabled = True
            Else
                mnuNOWPensions.Enabled = False
            End If

            'MGEDEV-3104
            If objPensionFund.IsPensionProviderInThisCompany("Aviva", gobjGlobalData.CurrentCompany.PKCompany) = True Then
                mnuAviva.Enabled = True
            Else
                mnuAviva.Enabled = False
            End If
            'END MGEDEV-1436

        Else
            mnuPensionSyncAdministration.Enabled = False
            mnuAELegalAndGeneral.Enabled = False
            mnuAEPeoplesPension.Enabled = False
            mnuAESmartPension.Enabled = False
            mnuNOWPensions.Enabled = False 'MGEDEV-1701
            mnuAviva.Enabled = False 'MGEDEV-3104
        End If

        '* MGEDEV-1444 Additional features for Pension Sync
        '* MGEDEV-3103 (84, 88, 92, 143) - Feature Improvements for Pension Sync
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite _
           And Not gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
            ' For the lite feature set outside the Galralia variant, invoicing, electronic
            ' submissions, activities and contacts are shown, and the portal and sync items also
            ' need the user's ProcessPortalUpdates right.
            mnuInvoicing.Visible = True  'Added to show the Iinvoicing menu item in mDi screen in TALMEVIK_1CH_Monthly version
            If gobjGlobalData.CurrentUser.ProcessPortalUpdates = True Then 'MGEDEV-3104
                mnuPortalSettings.Visible = True
                mnuPortalSettings.Enabled = True
                DownloadNewRecordsFromPortalToolStripMenuItem.Visible = True
                DownloadNewRecordsFromPortalToolStripMenuItem.Enabled = True
                ProcessUpdatesFromPortalToolStripMenuItem.Visible = True
                ProcessUpdatesFromPortalToolStripMenuItem.Enabled = True
                frmUploadPortalRecordsPendingSync.Visible = True
                frmUploadPortalRecordsPendingSync.Enabled = True
                ClearPortalLockToolStripMenuItem.Visible = True
                mnuSynchroniseAll.Enabled = True
                mnuSynchroniseAll.Visible = True
                mnuPayPeriodSynchronise.Visible = True
                mnuPayPeriodSynchronise.Enabled = True
                mnuPayPeriodSynchroniseP45s.Visible = True
                mnuPayPeriodSynchroniseP45s.Enabled = True
                mnuPayPeriodSynchronisePayslips.Visible = True
                mnuPayPeriodSynchronisePayslips.Enabled = True
                mnuYearEndSynchronise.Enabled = True
                mnuYearEndSynchronise.Visible = True
                mnuYearEndSynchroniseP60s.Enabled = True
                mnuYearEndSynchroniseP60s.Visible = True
                mnuSyncGlobal.Enabled = True
                mnuSyncGlobal.Visible = True
                mnuSynchroniseCompany.Enabled = True
                mnuSynchroniseCompany.Visible = True
                mnuSyncTalmevikInternalFeatures.Visible = True
                mnuSyncTalmevikInternalFeatures.Enabled = True

            End If 'If gobjGlobalData.CurrentUser.ProcessPortalUpdates = True Then 'MGEDEV-3104

            mnuAutoEnrolment_ElectronicSubmissions.Enabled = True             'MGEDEV-1495 - Enabling Menu for Electronic Submissions
            mnuAutoEnrolment_ElectronicSubmissions_GenLife.Enabled = True
            mnuAutoEnrolment_ElectronicSubmissions.Visible = True
            mnuAutoEnrolment_ElectronicSubmissions_GenLife.Visible = True
            MyActivitiesToolStripMenuItem.Visible = True
            mnuManageContacts.Visible = True 'MGEDEV-1778
        End If

        'MGEDEV-1495 - Adding My Activities Menu
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Or _
             gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Monthly Or _
                gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.YDA Then
            ' The Lite, Monthly and YDA feature sets show activities, health check, back-process,
            ' contacts and invoicing, whatever the variant.
            MyActivitiesToolStripMenuItem.Visible = True
            MyActivitiesToolStripMenuItem.Enabled = True
            mnuAEHealthCheckToolStripMenuItem.Visible = True 'MGEDEV-1696 - AE HealthCheck
            BackProcessCompanyToolStripMenuItem.Visible = True 'MGEDEV-1481
            mnuManageContacts.Visible = True 'MGEDEV-1778
            mnuInvoicing.Visible = True 'MGEDEV-2121
        End If
        'END MGEDEV-1495

        'MGEDEV-3153
        UpliftPercentagesForToolStripMenuItem.Visible = False
        ' Uplift percentages are hidden first and then shown only for the Lite and Monthly feature
        ' sets.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Or _
           gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Monthly Then
            UpliftPercentagesForToolStripMenuItem.Visible = True
        End If

        'MGE-48
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Or _
           gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Monthly Or _
           gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.YDA Then
            ImportFromFPSToolStripMenuItem.Visible = True
        End If

        'MGEDEV-1737
        If gobjGlobalData.CurrentCompany.ThreeYearAnniversary > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
            ' Re-enrolment items appear once today is past the point six months before the
            ' company's three-year anniversary; CDate2Julian turns both dates into day numbers for
            ' the comparison. An anniversary equal to the default column value skips the check.
            dtmToday = Today()
            dtmLicenseExpiryDate = DateAdd(DateInterval.Month, -6, gobjGlobalData.CurrentCompany.ThreeYearAnniversary)

            '=========================================
            'TALMEVIK-1711
            '=========================================
            If CDate2Julian(dtmLicenseExpiryDate) < CDate2Julian(dtmToday) Then    'TALMEVIK-1505
                mnuReportsAESelectReEnrolment.Visible = True
                ToolStripSeparatorAEReenrolment.Visible = True
            End If
        End If

        '=========================================
        'TALMEVIK-899
        '=========================================
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Or _
            gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Monthly Or _
            gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.YDA Or _
            gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Automatic Then
            mnuManageContacts.Visible = True
        End If

        ' Made visible for every user here, overriding the hides above. Only the lite feature set
        ' with UI style 1 hides it again, and in the Start view that case also hides invoicing and
        ' toolbar item 7.
        MyActivitiesToolStripMenuItem.Visible = True
        '=========================================
        ' TALMEVIK-1660
        '=========================================
        'On 20171013, the clients  asks that the My Activities menu item needs to be put back on the main menu
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Then

            '=========================================
            'TALMEVIK-1750
            '=========================================
            If gobjGlobalData.CurrentConfiguration.enmUIStyle = 1 Then
                MyActivitiesToolStripMenuItem.Visible = False

                If gobjGlobalData.PLView = GalneRen.PL.UserInterface.Enums.PLView.Start Then
                    mnuInvoicing.Visible = False
                    tbrMain.Items(7).Visible = False
                End If

            End If
        End If

        'TALMEVIK-2058
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Then
            mnuEmployeeAbsence.Visible = True
        End If

        '=========================================
        ' TALMEVIK-1187
        '=========================================
        If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False Then
            ' When the company does not allow worker assessment, the auto-enrolment reports,
            ' exports, letters, submissions, global, health-check and retrieve items are disabled.
            ' Otherwise they are all enabled, which overrides the AutoEnrolmentPIN results above.
            mnuAutoEnrolmentReports.Enabled = False
            ExportsToolStripMenuItem.Enabled = False
            mnuReportsAESelectReEnrolment.Enabled = False
            AutoEnrolmentLettersToolStripMenuItem.Enabled = False
            PensionExportsToolStripMenuItem.Enabled = False
            mnuAutoEnrolment_ElectronicSubmissions.Enabled = False            'MGEDEV-1495 - Disabling Menu when AllowTalmevikToAssessWorkers is NO
            GlobalToolStripMenuItem.Enabled = False
            mnuAEHealthCheckToolStripMenuItem.Enabled = False
            mnuRetrievePendingSubmissions.Enabled = False
        Else
            mnuAutoEnrolmentReports.Enabled = True
            ExportsToolStripMenuItem.Enabled = True
            mnuReportsAESelectReEnrolment.Enabled = True
            AutoEnrolmentLettersToolStripMenuItem.Enabled = True
            PensionExportsToolStripMenuItem.Enabled = True
            mnuAutoEnrolment_ElectronicSubmissions.Enabled = True
            GlobalToolStripMenuItem.Enabled = True
            mnuAEHealthCheckToolStripMenuItem.Enabled = True
            mnuRetrievePendingSubmissions.Enabled = True
        End If

        '' MGE-14 - Allows us to Submit the employment allowance within YTD
        If gobjGlobalData.CurrentCompany.EmploymentAllowance = qgEmploymentAllowance.qgSet Or gobjGlobalData.CurrentCompany.EmploymentAllowance = qgEmploymentAllowance.qgSetandSubmittedInEPS Or gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = qgEmploymentAllowance.qgSet Or gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = qgEmploymentAllowance.qgSetandSubmittedInEPS Then
            ' Enabled when either the employment allowance or the apprentice levy claim status is
            ' qgSet or qgSetandSubmittedInEPS. Both statuses are compared with
            ' qgEmploymentAllowance values.
            mnuCompanyBroughtForward.Enabled = True
        Else
            mnuCompanyBroughtForward.Enabled = False

        End If

        '11414 - Gender Pay Gap Tool feature will be implemented on the TALMEVIK Payroll system in April 2018 - MGE-13
        GenderPayGapToolStripMenuItem.Visible = False
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Lite Then
            ' The gender pay gap item is hidden first and shown only for the lite feature set.
            GenderPayGapToolStripMenuItem.Visible = True
        End If

        ' Runs after every block above, so whatever it sets on the NEST items is the final state.
        NESTMenuEnabling()

        ' Reached only when no error occurred. Exit Function keeps the flow from falling into the
        ' handler below.
        EnableMenu = True
        Exit Function
MsgError:
        With Err()
            ' UCase makes the source match case-insensitive. Only errors whose source is
            ' "NORSAVEL" are relabelled to this routine; the number and description are passed on
            ' unchanged.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.EnableMenu"
            ' Because the handler always re-raises, EnableMenu never returns False: a caller gets
            ' either True or the original error number and description.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Class
