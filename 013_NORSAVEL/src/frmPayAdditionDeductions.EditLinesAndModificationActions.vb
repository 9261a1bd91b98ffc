' Fills, resets and saves the edit lines of the pay additions and deductions form, taking values
' from company addition defaults, from the selected rows of the AEO and deduction list views, or
' from fixed zero defaults. Each populate routine saves the shared Populated flag, clears it while
' it writes to controls, and restores it on a normal exit. The undo path calls AssignCollections
' and then each section's undo handler, clearing that section's dirty flag after each one.
' SetfrmMainCollections copies the form's working collections and values into the open frmMain.
' Most routines set Err.Source to their own name when the error came from NORSAVEL and re-raise it
' to the caller. The absence combo handler is the exception: it reports the error itself.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Imports System.Data.OleDb
Imports VELRERIX.clsPayBL
Imports VELRERIX.clsPayAdditionBL
Imports SysaVio

Imports NORMEVEX.clsLUAdditions
Imports NORMEVEX.clsLUDeductions
Imports NORMEVEX

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the company addition whose PKAdditionDeduction equals the ID of the item selected in
    ''' cboAdditionDescription, then copies its flags, multiplier, rate, department and GL code into
    ''' the addition edit line. If no addition matches, the line is reset to zero defaults. It
    ''' returns False only when a multiplier-based addition has no optional rate and the employee's
    ''' pay rate is not above zero.
    ''' </summary>
    Private Function PopulateEditLineForCompanyAddition() As Boolean
        'Purpose: To provide the default values that are stored in default charge out record
        'for the current addition to the edit line.
        'Inputs:    None.
        'Returns:    Boolean, depending on whether the function is successful.

        On Error GoTo PopulateEditLineForCompanyAddition_Error
        Dim blnSaved As Boolean
        Dim blnFound As Boolean
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim objItem As DataItem
        Dim llngID As Long

        ' Populated is saved here and restored on both normal exits, including the early exit for
        ' a missing pay rate.
        blnSaved = Populated
        Populated = False

        blnFound = False
        ' The For Each loop reassigns this variable. If the loop ends without Exit For, the
        ' variable holds the last item in the collection, which is why blnFound and not the object
        ' decides the branch below.
        objAdditionDeduction = New VELRERIX.clsAdditionDeduction
        For Each objAdditionDeduction In mcolCompanyAdditions.CollectionObj
            ' The selected item is read again on every pass, so a non-empty collection needs a
            ' valid selection in cboAdditionDescription. With SelectedIndex -1 this line raises
            ' and control goes to the error handler.
            objItem = cboAdditionDescription.Items(cboAdditionDescription.SelectedIndex)
            llngID = objItem.ID
            ' The first addition whose key matches is used.
            If objAdditionDeduction.PKAdditionDeduction = llngID Then
                blnFound = True
                Exit For
            End If
        Next

        If blnFound Then
            'Populate the edit line with the default values associated
            'with the selected charge out code.
            If objAdditionDeduction.Tax Then
                chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If objAdditionDeduction.NIC Then
                chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If objAdditionDeduction.Pension Then
                chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If objAdditionDeduction.GrossUp Then
                chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' Hours is ticked when either the multiplier or the optional rate is non-zero. For
            ' example, Multiplier 1.5 with OptionalRate 0 gives Checked, and both 0 gives
            ' Unchecked.
            If objAdditionDeduction.Multiplier = 0 And objAdditionDeduction.OptionalRate = 0 Then
                chkAdditionHours.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                chkAdditionHours.CheckState = System.Windows.Forms.CheckState.Checked
            End If
            If objAdditionDeduction.Holiday Then
                chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If objAdditionDeduction.HolidayCredits Then
                chkAdditionHolCredit.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAdditionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' Only one of the two configuration-dependent checkboxes is written. The other keeps
            ' whatever state it already had.
            If gobjGlobalData.CurrentConfiguration.UmbrellaCompany Then
                If objAdditionDeduction.UmbrellaExp Then
                    chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else
                If objAdditionDeduction.CISDedn Then
                    chkCISDedn.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
            ' A zero multiplier shows as a blank factor, which later disables chkAdditionHours.
            ' Multiplier 1.5 shows as "1.5000".
            If objAdditionDeduction.Multiplier = 0 Then
                txtAdditionRateFactor.Text = ""
            Else : txtAdditionRateFactor.Text = FormatString(objAdditionDeduction.Multiplier, "#0.0000")
            End If
            ' The result is set to True here, but the pay-rate branch below can still change it to
            ' False and leave early.
            PopulateEditLineForCompanyAddition = True

            ' With no optional rate, the rate field follows the factor: it stays blank when there
            ' is no multiplier, otherwise it takes the employee pay rate. For example, Multiplier
            ' 1.5, OptionalRate 0 and PayRate 10 give factor "1.5000" and rate "10.0000". A
            ' PayRate of 0 shows a message, clears the line and returns False.
            If objAdditionDeduction.OptionalRate = 0 Then
                If txtAdditionRateFactor.Text = "" Then
                    txtAdditionRateHours.Text = ""
                Else
                    If gobjGlobalData.CurrentEmployee.PayRate > 0 Then
                        txtAdditionRateHours.Text = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "#0.0000")
                    Else
                        DisplayValidationMessage("Addition could not be added because pay rate needs to be specified.")
                        ' Clearing sets the description index to -1 and puts zero defaults back,
                        ' so the rejected addition leaves no selection behind.
                        ClearEditLineAddition()
                        Populated = blnSaved
                        PopulateEditLineForCompanyAddition = False
                        Exit Function
                    End If
                End If
            Else : txtAdditionRateHours.Text = FormatString(objAdditionDeduction.OptionalRate, "###################0.0000")
            End If
            ' A variable addition stores strVAR in the rate box Tag and colours the box as
            ' editable. Otherwise the Tag is emptied and the box gets the display colour.
            If objAdditionDeduction.Var = True Then
                txtAdditionRateHours.Tag = strVAR
                ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypeEdit)
            Else
                txtAdditionRateHours.Tag = ""
                ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypedisplay)
            End If

            ' The amount is always blanked because the company defaults carry no amount.
            txtAdditionAmount.Text = ""

            ' Customer and billing rate go to their first entry, or to no selection when their
            ' list is empty.
            If cboCustomerCode.Items.Count > 0 Then
                cboCustomerCode.SelectedIndex = 0
            Else
                cboCustomerCode.SelectedIndex = -1
            End If

            If cboBillingRateCode.Items.Count > 0 Then
                cboBillingRateCode.SelectedIndex = 0
            Else
                cboBillingRateCode.SelectedIndex = -1
            End If

            txtPayandBillRef.Text = ""

            If cboAddDepartment.Items.Count > 0 Then
                ' GetListIndexFromItemDataCbo maps the stored department key to a combo index.
                ' This runs only when the combo has items, so an empty combo keeps its current
                ' index.
                cboAddDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboAddDepartment, objAdditionDeduction.FKDepartment)
            End If
            If cboGLCodeAddition.Items.Count > 0 Then
                cboGLCodeAddition.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeAddition, objAdditionDeduction.FKGeneralLedger)
            End If
        Else
            ' No matching addition was found, so the line is set to the same values that
            ' ClearEditLineAddition uses.
            cboAdditionDescription.SelectedIndex = -1

            chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionHours.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkAdditionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked

            txtAdditionRateHours.Text = "0.00"
            txtAdditionRateFactor.Text = "0.0000"
            txtAdditionAmount.Text = "0.00"

            cboCustomerCode.SelectedIndex = -1

            cboBillingRateCode.SelectedIndex = -1

            txtPayandBillRef.Text = ""

            cboAddDepartment.SelectedIndex = -1
            cboGLCodeAddition.SelectedIndex = -1
        End If

        ' Hours can be ticked only when a factor is present. In the not-found branch the factor
        ' text is "0.0000", so the box stays enabled there.
        If txtAdditionRateFactor.Text = "" Then
            chkAdditionHours.Enabled = False
        Else : chkAdditionHours.Enabled = True
        End If

        Populated = blnSaved
        PopulateEditLineForCompanyAddition = True

        Exit Function
' Err.Source is replaced only when it equals NORSAVEL, ignoring case. Errors from other sources
' keep their own source. In both cases the error is re-raised, so the caller never gets False from
' an exception.
PopulateEditLineForCompanyAddition_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PopulateEditLineForCompanyAddition"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Copies the focused row of lvwAEO, or the first row when no row has focus, into the AEO
    ''' fields, formatting the three amount columns with mstr_CURRENCY_FORMAT. An empty list gives a
    ''' blank order type and "0.00" amounts.
    ''' </summary>
    Private Function PopulateCurrentAEO() As Boolean
        'Purpose:      To populate the AEO edit line with information about the current Open Ended Order.
        'Inputs:       None.
        'Returns:      Boolean, depending on whether the function is successful.

        On Error GoTo PopulateCurrentAEO_Error

        Dim blnSaved As Boolean
        Dim llstview As System.Windows.Forms.ListView
        Dim litem As System.Windows.Forms.ListViewItem
        Dim lsubitem As System.Windows.Forms.ListViewItem.ListViewSubItem

        blnSaved = Populated
        Populated = False

        llstview = CType(lvwAEO, System.Windows.Forms.ListView)

        With llstview
            If .Items.Count > 0 Then
                ' With no focused row, the first row is shown. Selection is not checked here,
                ' unlike the deduction routine.
                If .FocusedItem Is Nothing Then
                    litem = .Items(0)
                Else

                    litem = .FocusedItem
                End If
                If Not litem Is Nothing Then
                    txtOrderType.Text = litem.Text

                    ' Columns are read by position: 1 is the amount, 2 is the carried-forward
                    ' deficit and 3 is the CF PER value. Each row must therefore have at least
                    ' four subitems.
                    lsubitem = litem.SubItems(1)
                    TxtAEOAmount.Text = FormatString(lsubitem.Text, mstr_CURRENCY_FORMAT)

                    lsubitem = litem.SubItems(2)
                    txtCFDeficit.Text = FormatString(lsubitem.Text, mstr_CURRENCY_FORMAT)

                    lsubitem = litem.SubItems(3)
                    txtCFPER.Text = FormatString(lsubitem.Text, mstr_CURRENCY_FORMAT)

                End If

            Else
                txtOrderType.Text = ""
                TxtAEOAmount.Text = "0.00"
                txtCFDeficit.Text = "0.00"
                txtCFPER.Text = "0.00"
            End If
        End With

        llstview = Nothing
        lsubitem = Nothing


        Populated = blnSaved
        PopulateCurrentAEO = True

        Exit Function
PopulateCurrentAEO_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PopulateCurrentAEO"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Loads the deduction edit line from a row of lvwDeduction, reading flags, amount, the BACS
    ''' flag and the bank details ID by column position. It then sets the global payment method and
    ''' bank account keys and refreshes the dependent controls. An empty list resets the line and
    ''' the globals to the N/A method and the blank bank account.
    ''' </summary>
    Private Function PopulateCurrentDeduction() As Boolean
        'Purpose:      To populate the deduction line with information about the current Deduction.
        'Inputs:       None.
        'Returns:      Boolean, depending on whether the function is successful.

        On Error GoTo PopulateCurrentDeduction_Error
        Dim blnSaved As Boolean
        Dim lintBankDetailsID As Integer
        Dim llstview As System.Windows.Forms.ListView
        Dim litem As System.Windows.Forms.ListViewItem
        Dim lsubitem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim lclsLUPaymentMethods As VELRERIX.clsLUPaymentMethods
        Dim llngPKPaymentMethodID As Integer

        blnSaved = Populated
        Populated = False

        llstview = CType(lvwDeduction, System.Windows.Forms.ListView)

        With llstview
            If .Items.Count > 0 Then

                ' The first row is the default. If any rows are selected, the first selected row
                ' is used instead. If nothing is selected and nothing has focus, row 0 is selected
                ' but still read. If nothing is selected but a row has focus, row 0 is still read.
                litem = lvwDeduction.Items(0)
                If lvwDeduction.SelectedItems.Count > 0 Then
                    ' This marks the selected row as selected again, using its index into the
                    ' Items collection.
                    lvwDeduction.Items(lvwDeduction.SelectedItems(0).Index).Selected = True
                    litem = lvwDeduction.SelectedItems(0)
                Else
                    If lvwDeduction.FocusedItem Is Nothing Then
                        lvwDeduction.Items(0).Selected = True
                    End If
                End If

                If Not litem Is Nothing Then

                    ' The row Tag holds the deduction key, which is matched against the item data
                    ' in the description combo.
                    cboDeductionDescription.SelectedIndex = GetListIndexFromItemDataCbo(cboDeductionDescription, litem.Tag)

                    lsubitem = litem.SubItems(1)
                    ' Each flag column holds "Y" for Checked. Any other text, including blank,
                    ' gives Unchecked.
                    If lsubitem.Text = "Y" Then
                        chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    lsubitem = litem.SubItems(2)
                    If lsubitem.Text = "Y" Then
                        chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    lsubitem = litem.SubItems(3)
                    If lsubitem.Text = "Y" Then
                        chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If


                    lsubitem = litem.SubItems(4)
                    If lsubitem.Text = "Y" Then
                        chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    lsubitem = litem.SubItems(5)
                    If lsubitem.Text = "Y" Then
                        chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If


                    lsubitem = litem.SubItems(6)
                    txtDeductionAmount.Text = FormatString(lsubitem.Text, mstr_CURRENCY_FORMAT)

                    ' Column 7 drives both the BACSDeduction property and its checkbox, so the two
                    ' always agree after this step.
                    lsubitem = litem.SubItems(7)
                    If lsubitem.Text = "Y" Then
                        BACSDeduction = True
                        chkDeductionBACS.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        BACSDeduction = False
                        chkDeductionBACS.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' Column 8 holds a bank details ID. If it equals the blank bank account ID,
                    ' the payment method is N/A and the blank ID is kept. Otherwise the row's ID
                    ' is used with the BACS method. For example, if the blank ID is 5, a row value
                    ' of "5" gives N/A and 5, and "12" gives BACS and 12. Text that is not numeric
                    ' makes CInt raise.
                    lsubitem = litem.SubItems(8)
                    lclsLUPaymentMethods = New VELRERIX.clsLUPaymentMethods
                    SelectLUPaymentMethodRecords(lclsLUPaymentMethods)
                    ReturnBlankFKBankAccount(lintBankDetailsID)
                    If CInt(lsubitem.Text) = lintBankDetailsID Then
                        IdentifyLUPaymentMethodRecord("N/A", lclsLUPaymentMethods, llngPKPaymentMethodID)
                    Else
                        lintBankDetailsID = CType(lsubitem.Text, Integer)
                        IdentifyLUPaymentMethodRecord("BACS", lclsLUPaymentMethods, llngPKPaymentMethodID)
                    End If
                End If

                ' These global assignments sit outside the litem check but inside the non-empty
                ' branch, so they take whatever values the locals hold at this point.
                gobjGlobalData.FKLUPaymentMethod = llngPKPaymentMethodID
                gobjGlobalData.FKBankAccount = lintBankDetailsID
            Else
                ' The list is empty, so the line is reset and the global keys get the N/A payment
                ' method and the blank bank account.
                cboDeductionDescription.SelectedIndex = -1
                chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtDeductionAmount.Text = "0.00"
                lclsLUPaymentMethods = New VELRERIX.clsLUPaymentMethods
                SelectLUPaymentMethodRecords(lclsLUPaymentMethods)
                IdentifyLUPaymentMethodRecord("N/A", lclsLUPaymentMethods, llngPKPaymentMethodID)
                gobjGlobalData.FKLUPaymentMethod = llngPKPaymentMethodID
                ReturnBlankFKBankAccount(lintBankDetailsID)
                gobjGlobalData.FKBankAccount = lintBankDetailsID
                chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                BACSDeduction = False
                chkDeductionBACS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End With

        llstview = Nothing
        lsubitem = Nothing


        ' Populated is restored before the two enabling routines run, so they see the caller's
        ' flag value rather than False.
        Populated = blnSaved
        Call EnableDecrementingDeductionControls()
        Call EnableBankDetails()
        PopulateCurrentDeduction = True

        Exit Function
PopulateCurrentDeduction_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PopulateCurrentDeduction"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


    ''' <summary>
    ''' Undo reverts every section through ModificationUndo and then clears the form-level Dirty
    ''' flag. Close closes the form. Any other action value does nothing.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        'Purpose:      To perform the required action for the form dependant on the modificationmode e.g. Undo for Insert or Undo for Modify.
        'Inputs:       ModificationMode enumaration (insert or update).
        'Returns:      Nothing.

        On Error GoTo ModificationActions_Error

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                Dirty = False
            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()

        End Select

        Exit Sub
ModificationActions_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ModificationActions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Copies the working pay collections, the pay object and the average weekly earnings figures
    ''' into the open frmMain instance, which is found by name in OpenForms. If frmMain is not open,
    ''' the With target is Nothing and the first member access raises into the error handler.
    ''' </summary>
    Public Function SetfrmMainCollections()
        'Purpose: To set all of the global collections back to
        'frmMain.  This is due to the passing by reference
        'which ByVal does not achieve.
        On Error GoTo SetfrmMainCollections_Error
        Dim lintcount As Integer

        With CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
            .PayAdditions = mcolPayAdditions
            .PayDeductions = mcolPayDeductions
            .PayPensionFunds = mcolPayPensionFunds
            .PayHolidays = mcolPayHolidays
            .PayAbsences = mcolPayAbsences
            .PaySAPs = mcolPaySAPs
            .PaySicks = mcolPaySicks
            .PaySMPs = mcolPaySMPs
            .PaySPPs = mcolPaySPPs
            .PaySharedPLs = mcolPaySharedPLs
            .PayAEOs = mcolPayAEOs
            .Pay = mObjPay
            .AverageWeeklyEarningsSAP = mdblAverageWeeklyEarningsSAP
            .AverageWeeklyEarningsSMP = mdblAverageWeeklyEarningsSMP
            .AverageWeeklyEarningsSPP = mdblAverageWeeklyEarningsSPP
            .AverageWeeklyEarningsSharedPL = mdblAverageWeeklyEarningsSharedPL

            ' The CheckState enum value is assigned directly, so Indeterminate is passed through
            ' as well as Checked and Unchecked.
            .PayStatutoryPayManually = chkEnterTotalsManually.CheckState

            ' BasicPayAdjustment becomes the index of the checked option button. If several are
            ' checked the last one wins, and if none is checked the property is not changed.
            For lintcount = 0 To optBasicAdjustment.Count - 1

                If optBasicAdjustment(lintcount).Checked = True Then

                    .BasicPayAdjustment = lintcount
                End If
            Next
            SetfrmMainCollections = True
        End With

        Exit Function
SetfrmMainCollections_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.SetfrmMainCollections"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Calls AssignCollections first, then calls each section's undo click handler directly with
    ''' its own button as the sender. Each section's dirty flag is cleared right after its handler
    ''' returns, so a handler that sets its flag again still ends up clean.
    ''' </summary>
    Public Function ModificationUndo()
        On Error GoTo ModificationUndo_Error
        AssignCollections()

        cmdUndoAddition_Click(cmdUndoAddition, New System.EventArgs())
        DirtyAddition = False

        cmdUndoDeduction_Click(cmdUndoDeduction, New System.EventArgs())
        DirtyDeduction = False

        cmdUndoPay_Click(cmdUndoPay, New System.EventArgs())
        DirtyPay = False

        cmdUndoStudentLoan_Click(cmdUndoStudentLoan, New System.EventArgs())
        DirtyStudentLoan = False

        cmdUndoAbsence_Click(cmdUndoAbsence, New System.EventArgs())
        DirtyAbsence = False

        cmdUndoPension_Click(cmdUndoPension, New System.EventArgs())
        DirtyPension = False

        ModificationUndo = True

        Exit Function

ModificationUndo_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ModificationUndo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Starts a TorteTec transaction and returns its result. The True set just before is always
    ''' overwritten by the return value of TorteTecBeginTransaction.
    ''' </summary>
    Private Function InsertData() As Boolean
        'Purpose: 1. To return if there are any problems with inserting the data.
        'Inputs:  None.
        'Returns: Boolean, depending on whether the transaction could be started.

        On Error GoTo InsertData_Error
        'Create TorteTec transaction
        InsertData = True
        InsertData = gobjVELRERIX.TorteTecBeginTransaction()

        Exit Function

InsertData_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.InsertData"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Resets the absence edit line to blanks and zero amounts, clears both date fields and unticks
    ''' the payable and release-credit boxes.
    ''' </summary>
    Private Function ClearEditLineAbsence()
        'Purpose:  To reset the controls values back to default.
        'Inputs:    None.
        'Returns:   Nothing,

        On Error GoTo ClearEditLineAbsence_Error

        cboAbsences.SelectedIndex = -1

        chkPayable.CheckState = System.Windows.Forms.CheckState.Unchecked

        txtAbsenceAmount.Text = "0.00"
        txtAbsenceDescription.Text = ""

        ' The SAP, SMP and SPP averages are shown to five decimal places, while SSP uses four,
        ' matching the "0.0000" format the absence combo handler writes.
        txtAverageWeeklySAP.Text = "0.00000"

        txtAverageWeeklySMP.Text = "0.00000"

        txtAverageWeeklySPP.Text = "0.00000"

        txtAverageWeeklySSP.Text = "0.0000"

        ' The mask is taken off before the text is blanked and then reapplied from DateMask. This
        ' way the field ends up empty but still carries the current date mask. The same steps are
        ' repeated for the start date.
        mecEndDate.Mask = ""
        mecEndDate.Text = ""
        mecEndDate.Mask = DateMask()
        mecStartDate.Mask = ""
        mecStartDate.Text = ""
        mecStartDate.Mask = DateMask()

        txtHolidayTaken.Text = "0.00"
        txtHolidayGPPer.Text = "0.00"
        txtHolPayCreditTaken.Text = "0.00"

        txtHolPayCreditsBalance.Text = "0.00"

        txtHolCreditsAdjustment.Text = "0.00"

        chkReleaseHolCredits.Checked = False

        ClearEditLineAbsence = True

        Exit Function

ClearEditLineAbsence_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ClearEditLineAbsence"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Resets the addition edit line to zero defaults with no selections.
    ''' PopulateEditLineForCompanyAddition calls it when it rejects an addition for a missing pay
    ''' rate.
    ''' </summary>
    Private Function ClearEditLineAddition()
        'Purpose:  To reset the Addition editline values back to default.
        'Inputs:    None.
        'Returns:   Nothing,

        On Error GoTo ClearEditLineAddition_Error

        cboAdditionDescription.SelectedIndex = -1

        chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionHours.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkAdditionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked

        txtAdditionRateHours.Text = "0.00"
        txtAdditionRateFactor.Text = "0.0000"
        txtAdditionAmount.Text = "0.00"

        cboCustomerCode.SelectedIndex = -1

        cboBillingRateCode.SelectedIndex = -1

        txtPayandBillRef.Text = ""

        cboGLCodeAddition.SelectedIndex = -1
        cboAddDepartment.SelectedIndex = -1

        ClearEditLineAddition = True

        Exit Function

ClearEditLineAddition_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ClearEditLineAddition"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Resets the deduction edit line. BACSDeduction is cleared before EnableBankDetails runs, and
    ''' only after that are the bank details and payment method set to blank.
    ''' </summary>
    Private Function ClearEditLineDeduction()
        'Purpose:  To reset the Deduction editline values back to default.
        'Inputs:    None.
        'Returns:   Nothing,

        On Error GoTo ClearEditLineDeduction_Error

        cboDeductionDescription.SelectedIndex = -1

        chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked

        txtDeductionAmount.Text = "0.00"

        chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked

        BACSDeduction = False

        EnableBankDetails()
        SetBankDetailstoBlank()

        SetPaymentMethodtoBlank()

        ClearEditLineDeduction = True

        Exit Function

ClearEditLineDeduction_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ClearEditLineDeduction"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


    ''' <summary>
    ''' Marks the form and the absence section dirty, fills in default dates, and recalculates the
    ''' average weekly SSP earnings for the selected absence type. It then applies the
    ''' holiday-credit and SSP-not-allowed rules.
    ''' </summary>
    Private Sub cboAbsences_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAbsences.SelectedIndexChanged
        'Purpose:   To set the holiday start date and end date.
        '           Calculate the average weekly SSP earnings.
        '           Make adjustments for the selected absence.
        'Inputs:    None.
        'Returns:   Nothing.

        On Error GoTo cboAbsences_Click_Error

        Dim ldblAverageWeeklyEarningsSSP As Double
        Dim lstrMessageString As String
        Dim lintWeeksWorked As Integer
        Dim llngStartJulian As Integer
        Dim llngEndJulian As Integer
        Dim lblnSSP As Boolean

        Dirty = True
        DirtyAbsence = True

        ' The start date is always the start of the pay period. The end date is the period end,
        ' unless the employee has a leave date; 1/1/1800 counts as no leave date.
        mecStartDate.Text = FormatString(mdtmStartPayPeriod, "dd/MM/yyyy")

        If gobjGlobalData.CurrentEmployee.LeaveDate = #1/1/1800# Then
            mecEndDate.Text = FormatString(mdtmEndPayPeriod, "dd/MM/yyyy")
        Else
            mecEndDate.Text = FormatString(gobjGlobalData.CurrentEmployee.LeaveDate, "dd/MM/yyyy")

            With Me.mecStartDate
                llngStartJulian = CDate2Julian(.Text)
            End With
            With Me.mecEndDate
                llngEndJulian = CDate2Julian(.Text)
            End With

            ' The dates are compared as Julian day numbers. For example, a period starting 01/04
            ' with a leave date of 15/03 gives a start later than the end, so a message is shown
            ' and the end date goes back to the period end.
            If llngStartJulian > llngEndJulian Then
                DisplayValidationMessage("Employee has a leave date which is before the start date of absence.")
                mecEndDate.Text = FormatString(mdtmEndPayPeriod, "dd/MM/yyyy")
            End If
        End If

        ' Only the sick-leave absence text sets the SSP flag passed to the earnings calculation.
        If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
            lblnSSP = True
        Else
            lblnSSP = False
        End If
        ' Earnings are calculated from the start date now in the box, the employee key and TaxWM
        ' converted to Integer. The SSP field is updated only when the calculation returns True,
        ' otherwise it keeps its previous text.
        If CalculateAverageWeeklyEarnings(ldblAverageWeeklyEarningsSSP, CDate(mecStartDate.Text), mObjPay.FKEmployee, CType(mObjPay.TaxWM, Integer), lintWeeksWorked, lblnSSP) Then
            txtAverageWeeklySSP.Text = FormatString(ldblAverageWeeklyEarningsSSP, "0.0000")
        End If

        ' In insert mode, for an employee with a holiday GP percentage or accrued credits, more
        ' than one existing holiday entry stops the choice. Setting SelectedIndex to 0 raises
        ' SelectedIndexChanged again when the index actually changes, so this handler runs again
        ' for the first entry.
        If cboAbsences.Text = mstr_ABSENCE_HOLIDAY Then
            If (gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Or gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0) And ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert Then
                If mcolPayHolidays.Count > 1 Then
                    lstrMessageString = "You can only add one holiday credit."
                    DisplayWarningMessage((lstrMessageString))
                    cboAbsences.SelectedIndex = 0
                End If
            End If
        Else
            ' Sick leave for an employee without SSP, in QPay mode, is ticked as payable, given a
            ' fixed description and shows the qualifying days frame.
            If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE And Not gobjGlobalData.CurrentEmployee.SSPAllowed And gobjGlobalData.CurrentUser.QPayMode Then
                chkPayable.CheckState = System.Windows.Forms.CheckState.Checked
                txtAbsenceDescription.Text = "SSP Not Allowed."
                fraQualifyingDays.Visible = True
            End If
        End If

        ' An employee with neither a holiday GP percentage nor accrued credits always gets zero
        ' holiday taken.
        If gobjGlobalData.CurrentEmployee.HolidayGPPer = 0 And gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued = 0 Then
            txtHolidayTaken.Text = "0.00"
        End If

        If fraQualifyingDays.Visible = True Then
            fraQualifyingDays.BringToFront()
        End If

        If chkPRI.Visible = True Then
            chkPRI.BringToFront()
        End If

        ' Close is disabled only while Populated is True.
        If Populated = True Then
            cmdClose.Enabled = False
        End If
        Exit Sub

' As an event handler it has no caller to receive the error, so it reports the error through
' DisplayErrorMessage instead of re-raising it.
cboAbsences_Click_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.cboAbsences_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Any text change marks the absence section dirty, even when the selected index stays the
    ''' same.
    ''' </summary>
    Private Sub cboAbsences_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAbsences.TextChanged
        Dirty = True
        DirtyAbsence = True
    End Sub
End Class
