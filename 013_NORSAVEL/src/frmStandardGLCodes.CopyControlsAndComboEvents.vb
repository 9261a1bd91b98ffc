Partial Friend Class frmStandardGLCodes
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Fills every GL field from the selected item of its combo. Each combo must have a selection,
    ''' because Items(-1) raises and the handler below re-raises it. The function never returns
    ''' False: it either returns True or raises.
    ''' </summary>
    Private Function CopyControlsToCompanyStandardGLObject(ByRef robjCompanyStandardGL As VELRERIX.clsCompanyStandardGL) As Boolean

        'Parameters:
        ' robjCompanyStandardGL (I/O) clsCompanyStandardGL object to be populated

        'Returns:
        '   Boolean

        'Local variables

        Dim lngErrorCode As Integer
        Dim itmSelected As DataItem

        On Error GoTo PROC_ERR

        'Get a reference to the supplied object
        With robjCompanyStandardGL


            Select Case ModificationMode

                Case qgModificationModeEnum.qgModificationModeUpdate
                    ' The update takes the key of the first record in the 1-based collection. The
                    ' collection must hold the current company's record, or Item(1) raises.
                    .PKCompanyStandardGL = mcolCompanyStandardGLs.Item(1).PKCompanyStandardGL

                ' A new record leaves PKCompanyStandardGL unset here.
                Case qgModificationModeEnum.qgModificationModeCreate


                Case qgModificationModeEnum.qgModificationModeDelete

            End Select

            ' The company is read the same way as the GL codes, so saving without a selected
            ' company raises.
            itmSelected = CType(cboCompany.Items(cboCompany.SelectedIndex), DataItem)
            .FKCompany = itmSelected.ID

            itmSelected = CType(cboBS_TaxPaid.Items(cboBS_TaxPaid.SelectedIndex), DataItem)
            .FKBS_TaxPaid = itmSelected.ID

            itmSelected = CType(cboBS_NetEmployeeNI.Items(cboBS_NetEmployeeNI.SelectedIndex), DataItem)
            .FKBS_NetEmployeeNI = itmSelected.ID


            itmSelected = CType(cboBS_NetEmployerNI.Items(cboBS_NetEmployerNI.SelectedIndex), DataItem)
            .FKBS_NetEmployerNI = itmSelected.ID


            itmSelected = CType(cboBS_EmployeePension.Items(cboBS_EmployeePension.SelectedIndex), DataItem)
            .FKBS_EmployeePension = itmSelected.ID

            itmSelected = CType(cboBS_EmployerPension.Items(cboBS_EmployerPension.SelectedIndex), DataItem)
            .FKBS_EmployerPension = itmSelected.ID

            itmSelected = CType(cboBS_StudentLoan.Items(cboBS_StudentLoan.SelectedIndex), DataItem)
            .FKBS_StudentLoan = itmSelected.ID

            itmSelected = CType(cboBS_NetPay.Items(cboBS_NetPay.SelectedIndex), DataItem)
            .FKBS_NetPay = itmSelected.ID

            itmSelected = CType(cboBS_SSPRecovery.Items(cboBS_SSPRecovery.SelectedIndex), DataItem)
            .FKBS_SSPRecovery = itmSelected.ID

            itmSelected = CType(cboBS_SMPRecovery.Items(cboBS_SMPRecovery.SelectedIndex), DataItem)
            .FKBS_SMPRecovery = itmSelected.ID

            itmSelected = CType(cboBS_SMPCompensation.Items(cboBS_SMPCompensation.SelectedIndex), DataItem)
            .FKBS_SMPCompensation = itmSelected.ID

            itmSelected = CType(cboBS_SAPRecovery.Items(cboBS_SAPRecovery.SelectedIndex), DataItem)
            .FKBS_SAPRecovery = itmSelected.ID

            itmSelected = CType(cboBS_SAPCompensation.Items(cboBS_SAPCompensation.SelectedIndex), DataItem)
            .FKBS_SAPCompensation = itmSelected.ID

            itmSelected = CType(cboBS_SPPRecovery.Items(cboBS_SPPRecovery.SelectedIndex), DataItem)
            .FKBS_SPPRecovery = itmSelected.ID

            itmSelected = CType(cboBS_SPPCompensation.Items(cboBS_SPPCompensation.SelectedIndex), DataItem)
            .FKBS_SPPCompensation = itmSelected.ID

            itmSelected = CType(cboBS_AEODeductions.Items(cboBS_AEODeductions.SelectedIndex), DataItem)
            .FKBS_AEODeductions = itmSelected.ID

            itmSelected = CType(cboBS_LoanDeductions.Items(cboBS_LoanDeductions.SelectedIndex), DataItem)
            .FKBS_LoanDeductions = itmSelected.ID

            itmSelected = CType(cboPL_BasicPay.Items(cboPL_BasicPay.SelectedIndex), DataItem)
            .FKPL_BasicPay = itmSelected.ID

            itmSelected = CType(cboPL_TotalGrossPay.Items(cboPL_TotalGrossPay.SelectedIndex), DataItem)
            .FKPL_TotalGrossPay = itmSelected.ID

            itmSelected = CType(cboPL_EmployerPension.Items(cboPL_EmployerPension.SelectedIndex), DataItem)
            .FKPL_EmployerPension = itmSelected.ID

            itmSelected = CType(cboPL_NetEmployerNI.Items(cboPL_NetEmployerNI.SelectedIndex), DataItem)
            .FKPL_NetEmployerNI = itmSelected.ID

            itmSelected = CType(cboPL_AEOAdminCharges.Items(cboPL_AEOAdminCharges.SelectedIndex), DataItem)
            .FKPL_AEOAdminCharges = itmSelected.ID

            itmSelected = CType(cboPL_SSPPaid.Items(cboPL_SSPPaid.SelectedIndex), DataItem)
            .FKPL_SSPPaid = itmSelected.ID

            itmSelected = CType(cboPL_SMPPaid.Items(cboPL_SMPPaid.SelectedIndex), DataItem)
            .FKPL_SMPPaid = itmSelected.ID

            itmSelected = CType(cboPL_SAPPaid.Items(cboPL_SAPPaid.SelectedIndex), DataItem)
            .FKPL_SAPPaid = itmSelected.ID

            itmSelected = CType(cboPL_SPPPaid.Items(cboPL_SPPPaid.SelectedIndex), DataItem)
            .FKPL_SPPPaid = itmSelected.ID

            itmSelected = CType(cboPL_ShPPaid.Items(cboPL_ShPPaid.SelectedIndex), DataItem)
            .FKPL_ShPPPaid = itmSelected.ID

            itmSelected = CType(cboPL_SSPRecovery.Items(cboPL_SSPRecovery.SelectedIndex), DataItem)
            .FKPL_SSPRecovery = itmSelected.ID

            itmSelected = CType(cboPL_SMPRecovery.Items(cboPL_SMPRecovery.SelectedIndex), DataItem)
            .FKPL_SMPRecovery = itmSelected.ID

            itmSelected = CType(cboPL_SMPCompensation.Items(cboPL_SMPCompensation.SelectedIndex), DataItem)
            .FKPL_SMPCompensation = itmSelected.ID


            itmSelected = CType(cboPL_SAPRecovery.Items(cboPL_SAPRecovery.SelectedIndex), DataItem)
            .FKPL_SAPRecovery = itmSelected.ID

            itmSelected = CType(cboPL_SAPCompensation.Items(cboPL_SAPCompensation.SelectedIndex), DataItem)
            .FKPL_SAPCompensation = itmSelected.ID

            itmSelected = CType(cboPL_SPPRecovery.Items(cboPL_SPPRecovery.SelectedIndex), DataItem)
            .FKPL_SPPRecovery = itmSelected.ID

            itmSelected = CType(cboPL_SPPCompensation.Items(cboPL_SPPCompensation.SelectedIndex), DataItem)
            .FKPL_SPPCompensation = itmSelected.ID

            itmSelected = CType(cboPLSalaryExchange.Items(cboPLSalaryExchange.SelectedIndex), DataItem)
            ' Salary exchange is read from cboPLSalaryExchange and written to FKPLSalarayExchange,
            ' spelt as the property is declared.
            .FKPLSalarayExchange = itmSelected.ID

        End With

        'Successful completion
        CopyControlsToCompanyStandardGLObject = True

        Exit Function

PROC_ERR:
        ' Only a source still equal to the project name is replaced. Errors that already name a
        ' deeper routine keep their own source when re-raised.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.CopyControlsToCompanyStandardGLObject"
        End If
        ' The error is re-raised to the caller rather than shown here, so the caller decides how
        ' it is reported.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region

#Region "Event Routines"
    ''' <summary>
    ''' This handler is wired to cboBS_AEODeductions, not to a SAP combo. Check the Handles clause,
    ''' not the name, when changing handlers.
    ''' </summary>
    Private Sub cboSAP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_AEODeductions.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboSAP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_AEODeductions.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboSMP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    Private Sub cboSMP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_LoanDeductions.
    ''' </summary>
    Private Sub cboSPP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_LoanDeductions.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboSPP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_LoanDeductions.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboSSP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub


    Private Sub frmStandardGLCodes_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Function purpose: Event raised by a form when it is closing

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

        'Notes:
        'If the data on the form has been changed then raise the yes no dialog.

        'If the response to the prompt is yes then carry on closing the form i.e. unload the form

        'If the response to the prompt is no then cancel the unload


        'Local variables
        Dim intRecordStatus As Integer
        Dim lngErrorCode As Integer
        Dim itmSelected As DataItem
        Dim lngCompanyID As Integer
        Dim strLockedBy As String
        Dim dtmLockedOn As Date
        Dim strMessage As String

        On Error GoTo PROC_ERR

        'Is the data on the form dirty

        If Me.Dirty Then

            'Yes, prompt as to whether the changes should be thrown away
            strMessage = "Are you sure you want to lose the changes you have made to company: " & Trim(Me.cboCompany.Text) & " ?"
            ' MsgBox returns a MsgBoxResult, which is held here as an Integer and compared with
            ' MsgBoxResult.Yes.
            intRecordStatus = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            'What was the response?
            If intRecordStatus = MsgBoxResult.Yes Then

                'Yes, user doesn't want to save the changes

                'Is a company selected?
                'YES Release the lock
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    strLockedBy = gobjGlobalData.CurrentUser.UserName

                    ' With no company selected, the unlock is attempted with ID 0.
                    If Me.cboCompany.SelectedIndex >= 0 Then
                        itmSelected = CType(Me.cboCompany.Items(Me.cboCompany.SelectedIndex), DataItem)
                        lngCompanyID = itmSelected.ID
                    Else
                        lngCompanyID = 0
                    End If

                    ' strLockedBy starts as the current user's name. The warning shows whatever
                    ' the call leaves in it and in dtmLockedOn.
                    If LockUnlockCompany(lngCompanyID, VELRERIX.clsQTACBL.TorteTecRecLockEnum.LockOff, strLockedBy, dtmLockedOn) = False Then
                        DisplayWarningMessage("Company record was locked by " & strLockedBy & " at " & dtmLockedOn & ".")
                    End If
                End If


                'YES Repopulate elements from the currently selected company
                If mcolCompanyStandardGLs.Count > 0 Then
                    ' The controls are put back to the saved values before the close completes, so
                    ' the discarded edits do not linger on the form instance.
                    PopulateCurrentCompanyDetails()
                Else
                    'NO Then clear all controls
                    ClearControls(Me)

                End If

                ' TidyForm runs on both the discard path and the clean path before the form is
                ' allowed to close.
                TidyForm()

                'Set the cancel flag to allow the form to close
                e.Cancel = False

            Else

                'No, user doesn't want to abandon the changes
                'cancel the unload
                e.Cancel = True
            End If

        Else

            'Form isn't dirty, tidy it and allow it to close
            TidyForm()
        End If

        Exit Sub

' An error is shown but leaves e.Cancel as it was, so by default the close goes ahead.
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.Form_Unload"
        End If
        lngErrorCode = DisplayErrorMessage(Err)
    End Sub

    Private Sub frmStandardGLCodes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Function purpose: Form load event

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

        'Local variables
        Dim lngErrorCode As Integer

        On Error GoTo PROC_ERR

        ' An error during initialisation is displayed, and the form load continues.
        Initialise()


        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.Form_Load"
        End If
        lngErrorCode = DisplayErrorMessage(Err)
    End Sub

    Private Sub frmStandardGLCodes_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Function purpose: Event raised by a form when it is closed

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        'Function purpose: Call the generic close routine

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

        'Local variables
        Dim lngErrorCode As Integer

        On Error GoTo PROC_ERR

        ' Closing goes through the shared modification routine, so the dirty check in FormClosing
        ' still applies when the form actually closes.
        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.cmdClose_Click"
        End If
        lngErrorCode = DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        'Function purpose: Call the generic save routine

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

        'Local variables
        Dim lngErrorCode As Integer

        On Error GoTo PROC_ERR

        ' Saving goes through the shared modification routine. Any error it raises is handled by
        ' the message below.
        ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.cmdSave_Click"
        End If
        lngErrorCode = DisplayErrorMessage(Err)
    End Sub

    Private Sub cboSSP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_NetEmployerNI.
    ''' </summary>
    Private Sub cboBFRounding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_NetEmployerNI.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboBFRounding_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_NetEmployerNI.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_EmployeePension.
    ''' </summary>
    Private Sub cboCFRounding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_EmployeePension.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboCFRounding_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_EmployeePension.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompany.SelectedIndexChanged

        'Function purpose: Event raised when the user selects
        '   a company
        '   This function populates the form with the details of the
        '   company to enable the user to view it.

        'Parameters:
        '   eventSender (I) Trapped event sender
        '   eventArgs (I) Trapped event arguments

        'Notes:
        'Only act if the combo box has been populated

        If Me.Populated Then

            'First, to stop the form being dirtied by the 
            'update of the form's components, unpopulated it
            Me.Populated = False

            'Company selected
            'populate all the StandardGL code combos
            PopulateStandardGLCodeCombos()

            'Populate the controls with the details of the selected
            'standard gl code
            PopulateCurrentCompanyDetails()

            'Set the component states for the default form state
            EnableControls(qgFormStateEnum.qgFormStateDefault)

            'Finally, re-set the form flags
            Me.Populated = True
        End If

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_EmployerPension.
    ''' </summary>
    Private Sub cboEmployeePension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_EmployerPension.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboEmployeePension_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_EmployerPension.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_StudentLoan.
    ''' </summary>
    Private Sub cboEmployerPension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_StudentLoan.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboEmployerPension_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_StudentLoan.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetEmployeeNI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    Private Sub cboNetEmployeeNI_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    Private Sub cboNetEmployerNI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    Private Sub cboNetEmployerNI_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SSPRecovery.
    ''' </summary>
    Private Sub cboNetPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SSPRecovery.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SSPRecovery.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SPPRecovery.
    ''' </summary>
    Private Sub cboNetPayAutopay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SPPRecovery.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayAutopay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SPPRecovery.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SPPCompensation.
    ''' </summary>
    Private Sub cboNetPayBACS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SPPCompensation.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayBACS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SPPCompensation.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SAPCompensation.
    ''' </summary>
    Private Sub cboNetPayBOBS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SAPCompensation.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayBOBS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SAPCompensation.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SMPRecovery.
    ''' </summary>
    Private Sub cboNetPayCash_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SMPRecovery.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayCash_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SMPRecovery.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_SMPCompensation.
    ''' </summary>
    Private Sub cboNetPayCheque_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SMPCompensation.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayCheque_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SMPCompensation.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub
    ''' <summary>
    ''' This handler is wired to cboBS_SAPRecovery.
    ''' </summary>
    Private Sub cboNetPayGiroCredit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SAPRecovery.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNetPayGiroCredit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_SAPRecovery.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNIRebate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboNIRebate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboStudentLoan_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboStudentLoan_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboTaxPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboTaxPaid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_NetEmployeeNI.
    ''' </summary>
    Private Sub cboTotalDeductions_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_NetEmployeeNI.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboTotalDeductions_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_NetEmployeeNI.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' This handler is wired to cboBS_TaxPaid.
    ''' </summary>
    Private Sub cboTotalGrossPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_TaxPaid.TextChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboTotalGrossPay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBS_TaxPaid.SelectedIndexChanged

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboBasicPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    Private Sub cboBasicPay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Indicate that the data on the screen has been changed and needs saving

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' The P&amp;L combos mark the form dirty only on SelectedIndexChanged. Typed text that matches
    ''' no entry does not dirty the form.
    ''' </summary>
    Private Sub cboPL_AEOAdminCharges_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_AEOAdminCharges.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_ASPCompensation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub cboPL_ASPPaid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub cboPL_ASPRecovery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub cboPL_BasicPay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_BasicPay.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_EmployerPension_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_EmployerPension.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_NetEmployerNI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_NetEmployerNI.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SAPCompensation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SAPCompensation.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SAPPaid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SAPPaid.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SAPRecovery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SAPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SMPCompensation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SMPCompensation.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SMPPaid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SMPPaid.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SMPRecovery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SMPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SPPCompensation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPL_SPPCompensation.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SPPPaid_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_SPPPaid.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SPPRecovery_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_SPPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SSPPaid_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_SSPPaid.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_SSPRecovery_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_SSPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub cboPL_TotalGrossPay_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_TotalGrossPay.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cmdSet_Click(sender As System.Object, e As System.EventArgs) Handles cmdSet.Click

        Dim blnSuccess As Boolean
        Dim lngErrorCode As Integer
        Dim colNominals As New Collection
        Dim colNames As New Collection

        'Create the default nominal codes and set the company's standard codes to them

        On Error GoTo PROC_ERR

        ' colNominals and colNames are parallel. The code and description added on the same line
        ' must stay at the same position in both collections.
        colNominals.Add("2102") : colNames.Add("AEO Deductions")
        colNominals.Add("2210") : colNames.Add("P.A.Y.E.")
        colNominals.Add("2211") : colNames.Add("National Insurance")
        colNominals.Add("2220") : colNames.Add("Net Wages")
        colNominals.Add("2300") : colNames.Add("Loans")
        colNominals.Add("2340") : colNames.Add("Pension Fund")
        colNominals.Add("7003") : colNames.Add("Staff Salaries")
        colNominals.Add("7006") : colNames.Add("Employers N.I.")
        colNominals.Add("7007") : colNames.Add("Employers Pensions")
        colNominals.Add("7008") : colNames.Add("Recruitment Expenses")
        colNominals.Add("7009") : colNames.Add("Adjustments")
        colNominals.Add("7010") : colNames.Add("SSP Reclaimed")
        colNominals.Add("7011") : colNames.Add("SSP Reclaimed")

        Dim itmSelected As DataItem
        ' A company must be selected. With SelectedIndex -1 this raises, and the error is shown by
        ' PROC_ERR before any code is created.
        itmSelected = CType(cboCompany.Items(cboCompany.SelectedIndex), DataItem)
        ' The company ID is read from the selected DataItem and written to each new ledger
        ' record's FKCompany.
        Dim lngCompany As Long = itmSelected.ID

        Dim objGL As VELRERIX.clsGeneralLedger

        ' The bound of 13 must equal the number of Add calls above. Collection is 1-based, so
        ' Item(i) runs from the first pair to the last.
        For i As Integer = 1 To 13

            objGL = New VELRERIX.clsGeneralLedger()

            With objGL
                .FKCompany = lngCompany
                .GLCode = colNominals.Item(i)
                ' The description comes from the same position in colNames as the code in
                ' colNominals.
                .GLDescription = colNames.Item(i)
            End With

            ' Check whether the code already exists for the company
            Dim rst As New ADODB.Recordset
            ' The existence check filters on the company chosen in cboCompany, the same company
            ' the record inserted below carries.
            Dim Setstr As String = "select * from tblGeneralLedger where lngFKCompany = " & lngCompany & " and strGLCode = '" & colNominals.Item(i) & "'"
            blnSuccess = gobjVELRERIX.TorteTecSelectRecordset(Setstr, rst, 1)

            ' An empty recordset has both BOF and EOF true. Only in that case is the code
            ' inserted, so an existing code for the queried company is left as it is.
            If rst.BOF And rst.EOF Then
                'insert new records
                blnSuccess = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", objGL)
            End If

        Next i

        ' These two calls must come before the Text assignments below. Otherwise the new codes are
        ' not yet list entries to match, and any later reload would overwrite the defaults.
        Call PopulateStandardGLCodeCombos()
        Call PopulateCurrentCompanyDetails()

        ' Setting Text picks the list entry whose text matches the code, ignoring case. This
        ' relies on the entries showing the bare code. If nothing matches, the combo keeps the
        ' selection loaded above.
        cboBS_TaxPaid.Text = "2210"
        cboBS_NetEmployeeNI.Text = "2211"
        cboBS_NetEmployerNI.Text = "2211"
        cboBS_EmployeePension.Text = "2340"
        cboBS_EmployerPension.Text = "2340"
        ' Student loan deductions share the PAYE balance-sheet code with tax paid.
        cboBS_StudentLoan.Text = "2210"
        cboBS_AEODeductions.Text = "2102"
        cboBS_NetPay.Text = "2220"
        ' All statutory pay recoveries and compensations on the balance sheet post to the National
        ' Insurance code, alongside employee and employer NI.
        cboBS_SSPRecovery.Text = "2211"
        cboBS_SMPRecovery.Text = "2211"
        cboBS_SMPCompensation.Text = "2211"
        cboBS_SAPRecovery.Text = "2211"
        cboBS_SAPCompensation.Text = "2211"
        cboBS_SPPRecovery.Text = "2211"
        cboBS_SPPCompensation.Text = "2211"
        cboBS_ShPPRecovery.Text = "2211"
        cboBS_ShPPCompensation.Text = "2211"
        cboBS_LoanDeductions.Text = "2300"


        ' P&L basic pay, the statutory "Paid" combos and salary exchange are not set here. They
        ' keep the values loaded by PopulateCurrentCompanyDetails.
        cboPL_TotalGrossPay.Text = "7003"
        cboPL_EmployerPension.Text = "7007"
        cboPL_NetEmployerNI.Text = "7006"
        cboPL_AEOAdminCharges.Text = "7009"
        ' SSP recovery has its own P&L code. The other statutory recoveries and compensations
        ' share the next code.
        cboPL_SSPRecovery.Text = "7010"
        cboPL_SMPRecovery.Text = "7011"
        cboPL_SMPCompensation.Text = "7011"
        cboPL_SAPRecovery.Text = "7011"
        cboPL_SAPCompensation.Text = "7011"
        cboPL_SPPRecovery.Text = "7011"
        cboPL_SPPCompensation.Text = "7011"
        cboPL_ShPPRecovery.Text = "7011"
        cboPL_ShPPCompensation.Text = "7011"


        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmStandardGLCodes.cmdSet_Click"
        End If
        lngErrorCode = DisplayErrorMessage(Err)


    End Sub
#End Region

End Class
