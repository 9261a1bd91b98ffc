' Sets up the main form and the MDI parent's controls for the current mode. That mode is
' calculator mode when the current user's QPayMode is False, and payroll mode otherwise.
' EnableControls reads the shared gobjGlobalData state, the form's own flags (Populated,
' Calculated, FinalPayment, Saving and others) and the frmMDI instance found among the open forms.
' It then sets captions, colours, visibility, enabled states and the Enter/Escape buttons on both
' forms. Finally it calls the tax, NIC, brought-forward and results frame routines and, in payroll
' mode, the P32/EPS routine. Any runtime error is re-raised to the caller with its source renamed.
Imports System.IO

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when it runs to the end. When Saving is set it returns False without
    ''' touching any control. vblnDisplayCalculationFrame is ByVal, so the payroll branch can clear
    ''' it locally when the employee has no surname without affecting the caller.
    ''' vblnDisplayP45CheckFrame is only read here, even though it is passed ByRef.
    ''' </summary>
    Public Function EnableControls(ByVal vblnDisplayCalculationFrame As Boolean, ByVal vblnDisplayResultsFrame As Boolean, Optional ByRef vblnDisplayP45CheckFrame As Boolean = False) As Boolean

        Dim objPayRun               As VELRERIX.clsPay
        Dim strName                 As String

        ' Filled in by modMain.ReturnUserCompany in payroll mode, so that the user's EmployeeEdit
        ' right can decide whether cmdNewEmployee is enabled.
        Dim objUserCompany          As New VELRERIX.clsUserCompany

        Dim objPayCollection        As VELRERIX.clsPays

        ' Holds the pay frequency item whose ID is passed to the supersede check for the reprocess
        ' frame.
        Dim objPayItem              As DataItem
        Dim objMainForm             As frmMDI
        Dim intPayRunIndex          As Integer
        ' Created before On Error is set, so a failure while constructing it is not relabelled by
        ' Err_Handler.
        Dim objQTACBLLPay           As BRASAVEL.clsPay
        Dim tvwTree             As New TreeView
        Dim objForms            As FormCollection
        '-----------------------------------------------------------------
        ' PURP: To configure the screen depending on the system mode
        '-----------------------------------------------------------------

        objQTACBLLPay = New BRASAVEL.clsPay
        ' From here on, any runtime error jumps to Err_Handler, where it is re-raised. No later
        ' step needs its own Nothing or format check to stop the method.
        On Error GoTo Err_Handler

        objForms = Application.OpenForms  'get collection of all open forms
        ' Every later step uses objMainForm without a Nothing check, so frmMDI must already be
        ' open when this is called.
        objMainForm = objForms("frmMDI") 'get reference to frmMDI

        ' The check comes before any control is changed, so during a save the screen is left
        ' exactly as it was.
        If Saving Then Exit Function

        objMainForm.EnableMenu()

        lblWarning.Visible = False

        cmdRTI.Visible = False

        If (gobjGlobalData.CurrentUser.QPayMode = False) Then

            cmdBFNIC.Visible = True
            ' Shows a message box whenever a folder with this name exists under the application's
            ' directory.
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Assistant mode")
            End If

            If gobjGlobalData.MultiPeriodCalc = False Then
                ' With no current employee there is nothing to populate, so this branch is left
                ' empty on purpose.
                If gobjGlobalData.CurrentEmployee Is Nothing Then
                Else
                    ' The automatic populate runs only once. It is skipped during carry forward,
                    ' during a multi-period run in progress, after the change button was pressed
                    ' in calculator mode, and for employees whose CalculationType is 1.
                    If Not Populated And Not mblnCarryForwardClicked And _
                        Not gobjGlobalData.MultiPeriodInprogress And _
                        Not mblnChangeButtonPressedInCalcMode And _
                        Not gobjGlobalData.CurrentEmployee.CalculationType = 1 Then

                        ' Populated is set before the call, so later calls skip it even when
                        ' CyneTecModeNew raises and control jumps to the handler.
                        Populated = True

                        Call modMain.CyneTecModeNew()

                    End If
                End If
            End If

            lblMode.Text = "Calculator Mode"
            lblModeDescription.Text = "You are in Calculator Mode where only saved calculations can be accessed. To process employee information select Payroll Mode."

            cmdViewNote.Visible = False

            Select Case gobjGlobalData.CurrentVariant.VariantType

                ' Only variant types 0 to 3 recolour the two mode buttons. For any other variant
                ' the buttons keep whatever text and colour they had.
                Case 0, 1, 2, 3

                    objMainForm.optCyneTec.Text = "CALCULATOR"
                    objMainForm.optCyneTec.BackColor = Color.LimeGreen
                    objMainForm.optQPay.Text = "Payroll"
                    objMainForm.optQPay.BackColor = Color.LightGray

            End Select

            ' The frame gets "Calculation for <name>" only when there is an employee, its
            ' PKEmployee is not -1, and the selected tree node name starts with "Emp". Every other
            ' case falls back to "Calculations".
            If gobjGlobalData.CurrentEmployee Is Nothing Then
                fraCalculations.Text = "Calculations"
            Else

                If gobjGlobalData.CurrentEmployee.PKEmployee <> -1 Then
                    If Not tvwCompany.SelectedNode Is Nothing Then

                        ' Node names need at least three characters here. A shorter name makes
                        ' Substring raise, which sends control to Err_Handler.
                        If tvwCompany.SelectedNode.Name.Substring(0, 3) = "Emp" Then

                            With gobjGlobalData.CurrentEmployee


                                If .Forenames <> "" Then
                                    If gobjGlobalData.CurrentCompany.DisplayForenames Then
                                        strName = .Surname & ", " & .Forenames
                                    Else
                                        ' With DisplayForenames off, surname "Smith" and forenames
                                        ' "John Paul" give "Smith, " followed by whatever
                                        ' GetInitialsFromName returns for "John Paul".
                                        strName = .Surname & ", " & modGeneric.GetInitialsFromName(.Forenames)
                                    End If
                                Else
                                    strName = .Surname
                                End If


                                ' strName is empty only when both surname and forenames are empty.
                                If strName = "" Then
                                    fraCalculations.Text = "Calculations"
                                Else
                                    fraCalculations.Text = "Calculation for " & strName
                                End If
                            End With

                        Else
                            fraCalculations.Text = "Calculations"
                        End If

                    Else
                        fraCalculations.Text = "Calculations"
                    End If
                Else
                    fraCalculations.Text = "Calculations"
                End If
            End If

            ' All three basic fields start out editable. The Net to Gross check below must come
            ' after these calls because it overrides the colour of txtBasicPay.
            modMain.ShowControlColourTextBox(txtBasicHours, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            modMain.ShowControlColourTextBox(txtBasicRate, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            modMain.ShowControlColourTextBox(txtBasicPay, modEnums.qgControlTypeEnum.qgControlTypeEdit)

            If objMainForm.cboCalcType.Text = "Net to Gross" Then
                modMain.ShowControlColourTextBox(txtBasicPay, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Else
                If objMainForm.cboCalcType.Text = "P45 Check" Then

                    ' For a P45 Check the print button is shown but left disabled.
                    cmdPrintP45.Visible = True
                    cmdPrintP45.Enabled = False
                End If

            End If

            modMain.ShowControlColourControl(lblAdditions, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            modMain.ShowControlColourControl(lblDeductions, modEnums.qgControlTypeEnum.qgControlTypedisplay)

            cmdNewEmployee.Visible = False
            cmdDisplayOptions.Visible = False
            cmdCancel.Visible = False
            cmdReset.Visible = True
            cmdMultiPeriod.Visible = True

            fraCalculations.Visible = vblnDisplayCalculationFrame

            ' A multi-period calculation always hides the results frame, whatever the caller asked
            ' for.
            If gobjGlobalData.MultiPeriodCalc Then
                fraResults.Visible = False
            Else

                fraResults.Visible = vblnDisplayResultsFrame

            End If

            ' The tax-year logic below reads this visibility to decide whether the NI calculation
            ' combo is locked, so it must be set first.
            fraP45Check.Visible = vblnDisplayP45CheckFrame

            fraReports.Visible = True

            With objMainForm

                ' Carry forward does not allow change of variables

                If mblnCarryForwardClicked Then

                    ' All four calculation settings are locked together. They are unlocked only
                    ' through the Else branch on a later call.
                    .cboNICalc.Enabled = False
                    .cboTaxYear.Enabled = False
                    .cboPayFrequency.Enabled = False
                    .cboCalcType.Enabled = False


                Else

                    ' These registrations cannot change tax year
                    If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8010 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8005 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8050 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8100 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8250 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8500 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7010 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7050 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7100 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7250 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7500 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7012 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7052 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7102 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7252 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7502 _
                        Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 _
                        Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo Then
                        ' When RegistrationPINGroup3 equals any listed value, or the configuration
                        ' is the PayrollLiteDemo, both the tax-year combo and its menu item are
                        ' disabled. Otherwise both are enabled.
                        .cboTaxYear.Enabled = False
                        .mnuCalculatorOptionsTaxyear.Enabled = False
                    Else
                        .mnuCalculatorOptionsTaxyear.Enabled = True
                        .cboTaxYear.Enabled = True
                    End If

                    .cboPayFrequency.Enabled = True

                    If fraP45Check.Visible Then
                        ' The NI calculation method stays fixed while the P45 check frame is
                        ' showing.
                        .cboNICalc.Enabled = False
                    Else
                        .cboNICalc.Enabled = True
                    End If

                    .cboCalcType.Enabled = True


                End If

            End With

        Else

            'Payroll mode

            cmdBFNIC.Visible = False
            ' Payroll mode starts here. The mode captions and button colours are refreshed only
            ' outside a multi-period calculation.
            cmdPayAfterLeave.Visible = False

            If gobjGlobalData.MultiPeriodCalc = False Then

                objMainForm.optQPay.Checked = True
                lblMode.Text = "Payroll Mode"
                lblModeDescription.Text = "You are in Payroll mode where Employee information can be processed. To perform one off Tax and NI calculations select Calculator Mode."

                Select Case gobjGlobalData.CurrentVariant.VariantType

                    Case 0, 1, 2, 3

                        objMainForm.optQPay.Text = "PAYROLL"
                        objMainForm.optQPay.BackColor = Color.LimeGreen
                        objMainForm.optCyneTec.Text = "Calculator"
                        objMainForm.optCyneTec.BackColor = Color.LightGray


                End Select

            End If


            ' Payroll mode expects a current employee, because this block reads it without the
            ' Nothing check that the calculator branch makes.
            With gobjGlobalData.CurrentEmployee
                If Not .Forenames = "" Then
                    If gobjGlobalData.CurrentCompany.DisplayForenames Then
                        strName = .Surname & ", " & .Forenames
                    Else
                        strName = .Surname & ", " & modGeneric.GetInitialsFromName(.Forenames)
                    End If
                Else
                    strName = .Surname
                End If

                ' For surname "Smith", no forenames and StaffNo 42, display order 0 gives "Smith
                ' (42)" and any other order gives "(42) Smith".
                If gobjGlobalData.CurrentCompany.TreeViewDisplayOrder = 0 Then
                    strName = strName & " (" & .StaffNo & ")"
                Else
                    strName = "(" & .StaffNo & ") " & strName
                End If


                ' An empty surname clears the local frame flag. That both hides the calculation
                ' frame further down and takes the branch that unlocks the tree, toolbar and
                ' menus.
                If .Surname = "" Then
                    fraCalculations.Text = "Calculations"
                    vblnDisplayCalculationFrame = False
                Else
                    fraCalculations.Text = "Calculation for " & strName
                End If

            End With

            ' A salaried employee edits basic pay and has the rate shown for display only. An
            ' hourly employee is the reverse. Net to Gross then turns all three basic fields into
            ' display fields.
            If gobjGlobalData.CurrentEmployee.Salaried Then
                modMain.ShowControlColourTextBox(txtBasicRate, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                modMain.ShowControlColourTextBox(txtBasicPay, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            Else
                modMain.ShowControlColourTextBox(txtBasicRate, modEnums.qgControlTypeEnum.qgControlTypeEdit)
                modMain.ShowControlColourTextBox(txtBasicPay, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            End If

            If objMainForm.cboCalcType.Text = "Net to Gross" Then
                modMain.ShowControlColourTextBox(txtBasicPay, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                modMain.ShowControlColourTextBox(txtBasicRate, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                modMain.ShowControlColourTextBox(txtBasicHours, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Else
                If gobjGlobalData.CurrentEmployee.Salaried Then
                    modMain.ShowControlColourTextBox(txtBasicHours, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                Else
                    modMain.ShowControlColourTextBox(txtBasicHours, modEnums.qgControlTypeEnum.qgControlTypeEdit)
                End If
            End If

            modMain.ShowControlColourControl(lblAdditions, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            modMain.ShowControlColourControl(lblDeductions, modEnums.qgControlTypeEnum.qgControlTypedisplay)

            ' If the user-company record cannot be read, cmdNewEmployee keeps its previous Enabled
            ' state.
            If modMain.ReturnUserCompany(objUserCompany, gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.PKUser) Then

                If objUserCompany.EmployeeEdit Then
                    cmdNewEmployee.Enabled = True
                Else
                    cmdNewEmployee.Enabled = False
                End If
            End If

            ' While the calculation frame is open, the company tree, the selection frame, the MDI
            ' toolbar, the menus and the mode buttons are disabled. Enter then runs Calculate and
            ' Escape runs Search. The Else branch restores these and swaps the two buttons.
            If vblnDisplayCalculationFrame Then

                tvwCompany.Enabled = False
                EnableContainerControls(False, Me, fraSelection)


                'Disable menu until accept call

                EnableContainerControls(False, objMainForm, objMainForm.tbrMain)
                EnableAllMDIMenus(False)

                With objMainForm
                    .optQPay.Enabled = False
                    .optCyneTec.Enabled = False
                    .cboCalcType.Enabled = True
                End With
                AcceptButton = cmdCalculate
                CancelButton = cmdSearch

            Else

                tvwCompany.Enabled = True

                EnableContainerControls(True, Me, fraSelection)
                EnableContainerControls(True, objMainForm, objMainForm.tbrMain)
                With objMainForm
                    .optQPay.Enabled = True
                    .optCyneTec.Enabled = True
                    .cboTaxYear.Enabled = False
                    .cboPayFrequency.Enabled = False
                    .cboNICalc.Enabled = False
                    .cboCalcType.Enabled = False
                End With

                EnableAllMDIMenus(True)
                CancelButton = cmdCalculate
                AcceptButton = cmdSearch

            End If

            ' These lines run after the container calls in both branches, so the toolbar and its
            ' item at index 1 end up enabled even while the calculation frame has the rest locked.
            objMainForm.tbrMain.Enabled = True
            objMainForm.tbrMain.Items(1).Enabled = True

            cmdNewEmployee.Visible = True
            cmdDisplayOptions.Visible = True

            cmdCancel.Visible = True
            cmdReset.Visible = False


            ' Multi-period is hidden for a final payment or when the configuration uses the system
            ' date.
            If FinalPayment Or gobjGlobalData.CurrentConfiguration.UseSystemDate Then

                cmdMultiPeriod.Visible = False

            Else

                cmdMultiPeriod.Visible = True

            End If

            fraCalculations.Visible = vblnDisplayCalculationFrame


            ' With no pay frequency selected, the first item is used. An empty combo makes
            ' Items(0) raise.
            If Not objMainForm.cboPayFrequency.SelectedIndex < 0 Then
                objPayItem = objMainForm.cboPayFrequency.Items(objMainForm.cboPayFrequency.SelectedIndex)
            Else
                objPayItem = objMainForm.cboPayFrequency.Items(0)
            End If

            ' Reprocess visibility is decided only for feature sets 1 and 2. For other feature
            ' sets fraReprocess is left as it was. txtPayAtWM must hold an integer, or
            ' Convert.ToInt32 raises.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 2 Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = 1 Then
                If vblnDisplayCalculationFrame And gobjGlobalData.CurrentCompany.EnableInvoicing Then
                    If objQTACBLLPay.IsPaySuperseededForEmployeeAndPayWM(gobjGlobalData.CurrentEmployee.PKEmployee, objPayItem.ID, Convert.ToInt32(Me.txtPayAtWM.Text)) Then
                        fraReprocess.Visible = True
                    Else
                        fraReprocess.Visible = False
                    End If
                Else
                    fraReprocess.Visible = False
                End If
            End If

            If gobjGlobalData.MultiPeriodCalc Then

                fraResults.Visible = False

            Else

                fraResults.Visible = vblnDisplayResultsFrame

            End If

            fraP45Check.Visible = vblnDisplayP45CheckFrame

            fraReports.Visible = False

            ' This first check is the only step that can enable the NI refund button. The two
            ' checks that follow can only disable it, so this one must stay first.
            If gobjGlobalData.CurrentEmployee Is Nothing Then
                cmdNIRefund.Enabled = False
            Else
                If (gobjGlobalData.CurrentEmployee.LastPayStatus = 0 Or (gobjGlobalData.CurrentEmployee.LastPayWM = 0 And gobjGlobalData.CurrentEmployee.LastTaxWM = 0)) Then
                    cmdNIRefund.Enabled = False
                Else
                    cmdNIRefund.Enabled = True
                End If
            End If


            'It is too late to claim NIC Refund when employee ceases in week/month 1
            If gobjGlobalData.CurrentEmployee Is Nothing Then
                cmdNIRefund.Enabled = False
            Else
                ' For example, LastPayStatus 2 with LastPayWM 1 and LastTaxWM 1 disables the
                ' button even though the first check enabled it. Status 8 with both values at 1
                ' does the same.
                If (gobjGlobalData.CurrentEmployee.LastPayStatus = 2 And gobjGlobalData.CurrentEmployee.LastPayWM = 1 And gobjGlobalData.CurrentEmployee.LastTaxWM = 1) _
                    Or (gobjGlobalData.CurrentEmployee.LastPayStatus = 8 And gobjGlobalData.CurrentEmployee.LastPayWM = 1 And gobjGlobalData.CurrentEmployee.LastTaxWM = 1) Then
                    cmdNIRefund.Enabled = False
                End If
            End If


            objPayCollection = New VELRERIX.clsPays

            If gobjGlobalData.CurrentEmployee Is Nothing Then
                cmdNIRefund.Enabled = False

            Else

                If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPayCollection) Then

                    ' The pay collection is indexed from 1. A single pay run with PayStatus 4 is
                    ' enough to disable the refund button.
                    For intPayRunIndex = 1 To objPayCollection.Count
                        objPayRun = objPayCollection.Item(intPayRunIndex)
                        If objPayRun.PayStatus = 4 Then
                            cmdNIRefund.Enabled = False

                        End If

                    Next intPayRunIndex
                End If
            End If

        End If

        ' This runs for both modes. Once results are showing and a calculation has been done,
        ' focus moves to Save, and Calculate and multi-period are blocked until the state changes.
        If gobjGlobalData.MultiPeriodCalc = False Then

            If fraResults.Visible And Calculated Then
                Me.ActiveControl = cmdSave
                cmdCalculate.Enabled = False
                cmdMultiPeriod.Enabled = False
            Else
                cmdCalculate.Enabled = True
                cmdMultiPeriod.Enabled = True
            End If

            ' A TaxWM of 52 or more disables multi-period even when the block above enabled it.
            If Pay.TaxWM > 51 Then
                ' No more multi-period if Tax week final period of tax year
                cmdMultiPeriod.Enabled = False
            End If

        End If


        ' The company text box is shown only when the global CompanyClientCode flag is set.
        If gobjGlobalData.CompanyClientCode Then
            Me.txtCompany.Visible = True
        Else
            Me.txtCompany.Visible = False
        End If

        'Remove formatting from the tax grossed up values in payroll mode
        If gobjGlobalData.CurrentUser.QPayMode Then

            ' In payroll mode only basic pay keeps the &HC000 colour in bold. The two tax
            ' grossed-up labels get colour &H0 and lose bold. Calculator mode gives all three
            ' labels the &HC000 colour in bold.
            Me.lblBasicPay.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC000)
            Me.lblBasicPay.Font = Compatibility.VB6.FontChangeBold(Me.lblBasicPay.Font, True)

            Me.lblThisEmpTaxGrs.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
            Me.lblThisEmpTaxGrs.Font = Compatibility.VB6.FontChangeBold(Me.lblThisEmpTaxGrs.Font, False)

            Me.lblP45TaxGrs.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
            Me.lblP45TaxGrs.Font = Compatibility.VB6.FontChangeBold(Me.lblP45TaxGrs.Font, False)
        Else

            Me.lblBasicPay.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC000)
            Me.lblBasicPay.Font = Compatibility.VB6.FontChangeBold(Me.lblBasicPay.Font, True)

            Me.lblThisEmpTaxGrs.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC000)
            Me.lblThisEmpTaxGrs.Font = Compatibility.VB6.FontChangeBold(Me.lblThisEmpTaxGrs.Font, True)

            Me.lblP45TaxGrs.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC000)
            Me.lblP45TaxGrs.Font = Compatibility.VB6.FontChangeBold(Me.lblP45TaxGrs.Font, True)

        End If

        ' These frame routines run after every mode-wide setting above, so anything they set takes
        ' precedence.
        EnableTaxFrame()

        EnableNICFrame()

        EnableBFPayandTaxFrame()

        EnableResultsFrame()

        ' The P32, EPS and period-of-inactivity routine runs only in payroll mode outside a
        ' multi-period calculation.
        If gobjGlobalData.CurrentUser.QPayMode And Not gobjGlobalData.MultiPeriodCalc Then
            'If company is PAYE Online
            ' Print Paid P32 Pending and Submit EPS or
            ' Print P32 for Payroll with SHPP
            ' Submit Period of Inactivity if applicable
            EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity()

        End If

        ' The test-mode label is only ever shown here, never hidden. Once shown, it stays visible
        ' across later calls.
        If BRASAVEL.clsConfiguration.IsTestModeSet() Then
            lblTestMode.Visible = True
        End If

        ' Releases the local reference to the MDI form. The form itself stays open.
        objMainForm = Nothing

        EnableControls = True

        Exit Function

Err_Handler:

        'Name the source of a user defined error

        If UCase(Err.Source) = "NORSAVEL" Then
            ' Errors whose source is "NORSAVEL", in any letter case, are relabelled with this
            ' method's name. Errors from other sources keep their source. All errors are re-raised
            ' with their original number and description.
            Err.Source = "frmMain.EnableControls"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

End Class
