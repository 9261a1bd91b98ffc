''' <summary>
''' Lets the user view and edit the brought-forward employment allowance and apprentice levy
''' amounts, with their periods, for the current company. On load, both period combos are filled
''' with 1 to 12 and the amounts are set to zero, then all of these are overwritten from the company
''' row fetched for the global current company. Each edit sets the dirty flag, and its setter
''' re-runs EnableControls to switch the Save button. The two Enable flags gate the input controls
''' but are only read when EnableControls runs, so they must be set before the form loads. Saving
''' copies the edited values into the cached row and reports the outcome in a notification panel,
''' and closing asks for confirmation while changes are unsaved.
''' </summary>
Public Class frmCompanyBroughtForward

#Region " Form Variable Declarations "

    ''' <summary>
    ''' Key of the company being edited, copied from the global current company in Populate; a value
    ''' of zero or less means no row is fetched and PopulateCompany does nothing.
    ''' </summary>
    Private mlngPKCompany As Integer

    ''' <summary>
    ''' Table filled by GetCompanyRow for the single company; its first row is kept in mdrCompany,
    ''' which UpdateCompany edits in place and saves.
    ''' </summary>
    Private mdtCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
    ''' <summary>
    ''' Stays Nothing when no row was fetched, in which case UpdateCompany writes nothing.
    ''' </summary>
    Private mdrCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow


    ''' <summary>
    ''' True once an edit has been made after loading; CloseForm reads it to decide whether to ask
    ''' before closing.
    ''' </summary>
    Private mblnDirty As Boolean = False
    ''' <summary>
    ''' False during loading, so the TextChanged events raised while defaults and stored values are
    ''' written into the controls cannot mark the form dirty.
    ''' </summary>
    Private mblnPopulated As Boolean = False

    Private mblnEnableEmploymentAllowance As Boolean
    Private mblnEnableApprenticeLevy As Boolean

#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter ignores the value until the form is populated, but it always refreshes control
    ''' enabling, so the Save button follows the flag after every edit.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal value As Boolean)
            If Me.Populated Then
                mblnDirty = value
            End If

            'Update Enabling on all Controls on Form
            Call EnableControls()
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not refresh the controls itself; it only takes effect the next time
    ''' EnableControls runs.
    ''' </summary>
    Public Property EnableEmploymentAllowance() As Boolean
        Get
            Return mblnEnableEmploymentAllowance
        End Get
        Set(ByVal value As Boolean)
            mblnEnableEmploymentAllowance = value
        End Set
    End Property

    Public Property EnableApprenticeLevy() As Boolean
        Get
            Return mblnEnableApprenticeLevy
        End Get
        Set(ByVal value As Boolean)
            mblnEnableApprenticeLevy = value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

#End Region

#Region " Form Functions "

    ''' <summary>
    ''' Populated is cleared around Initialise, so the values written during loading leave the dirty
    ''' flag False and the Save button disabled.
    ''' </summary>
    Private Sub frmCompanyBroughtForward_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try

            Populated = False

            'Set Form Design
            Call objDesign.SetFormDesign(Me)

            Call DisplayFormIcon(Me)

            'Load the Form.
            Call Initialise()

            Populated = True

        Catch ex As Exception

            Call gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Defaults must come before Populate so the combos already hold their 1 to 12 items when the
    ''' stored periods are assigned; errors are shown and swallowed, so the result is always True.
    ''' </summary>
    Private Function Initialise()

        Dim blnReturn As Boolean = True

        Try

            Call DisplayFormIcon(Me)

            'SetDefault Values and populate lookups
            Call SetDefaultValues()

            'Populate main tables values.
            Call Populate()

            'Set form Changes Made flag to False
            Dirty = False

            'Enable Controls
            Call EnableControls()

        Catch ex As Exception

            Call gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnReturn

    End Function

    Private Function SetDefaultValues()

        Dim blnReturn As Boolean = True

        Dim objCombo As New NORMEVEX.clsComboBox

        Try

            'Make sure Notification Panel is hidden initially.
            pnlNotification.Visible = False

            With objCombo

                .cboControl = Me.cboEmploymentAllowanceBFPeriod
                ' Fills the employment allowance period combo with the values 1 through 12 and
                ' preselects the first one when any were added.
                .PopulateIncrementingValue(objCombo, 1, 12, True)
                If cboEmploymentAllowanceBFPeriod.Items.Count > 0 Then
                    cboEmploymentAllowanceBFPeriod.SelectedIndex = 0
                End If
                ' The pattern gives at least one integer digit, exactly two decimals and no
                ' separators, so zero shows as "0.00" and 1234.5 as "1234.50".
                txtBFEmploymentAllowance.Text = Format(0.0, "################0.00")

                'Set Default Values for Loaded Payroll Editing.
                .cboControl = Me.cboApprenticeLevyBFPeriod
                ' The same 1 to 12 range is used for the apprentice levy period.
                .PopulateIncrementingValue(objCombo, 1, 12)
                If cboApprenticeLevyBFPeriod.Items.Count > 0 Then
                    cboApprenticeLevyBFPeriod.SelectedIndex = 0
                End If
                txtBFApprenticeLevyPaid.Text = Format(0.0, "################0.00")


            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function Populate()

        Dim blnReturn As Boolean = True

        Dim objGrid As New NORMEVEX.clsDataGridView
        Dim objCombo As New NORMEVEX.clsComboBox
        Dim objList As New NORMEVEX.clsListBox

        Try


            ' Changes to RTI, no information required about Employees, only dates and monetary values.
            lblHeaderTitle.Text = "Company Brought Forward from Previous Payroll"

            'Setup Default Variables
            mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany

            ' A missing current company leaves the defaults from SetDefaultValues on screen and
            ' mdrCompany as Nothing.
            If mlngPKCompany > 0 Then
                Call PopulateCompany()
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Each amount box is enabled together with its period combo, following the matching Enable
    ''' flag, while Save is enabled only while the form is dirty.
    ''' </summary>
    Private Function EnableControls()

        Dim blnReturn As Boolean = True

        Try

            'Employment Allowance
            If EnableEmploymentAllowance Then
                txtBFEmploymentAllowance.Enabled = True
                cboEmploymentAllowanceBFPeriod.Enabled = True
            Else
                'Not enabled.
                txtBFEmploymentAllowance.Enabled = False
                cboEmploymentAllowanceBFPeriod.Enabled = False
            End If

            'Apprentice Levy
            If EnableApprenticeLevy Then
                txtBFApprenticeLevyPaid.Enabled = True
                cboApprenticeLevyBFPeriod.Enabled = True
            Else
                'Not enabled.
                txtBFApprenticeLevyPaid.Enabled = False
                cboApprenticeLevyBFPeriod.Enabled = False
            End If

            'Save Button
            If Dirty Then
                'Enable
                btnSave.Enabled = True
            Else
                'Disable
                btnSave.Enabled = False
            End If


        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function PopulateCompany()

        Dim blnReturn As Boolean = True

        Dim objCompany As New BRASAVEL.clsCompany

        Try

            If mlngPKCompany > 0 Then

                ' If no row comes back, the controls keep their defaults and mdrCompany stays
                ' Nothing, which later blocks saving.
                If objCompany.GetCompanyRow(mlngPKCompany, mdtCompany) Then

                    mdrCompany = mdtCompany.Rows(0)

                    With mdrCompany

                        'BF Values
                        txtBFEmploymentAllowance.Text = Format(.dblBFEmpAllowance, "################0.00")
                        ' The stored allowance period is assigned even when it is zero, whereas
                        ' the apprentice levy period below keeps the default first item unless the
                        ' stored value is positive.
                        cboEmploymentAllowanceBFPeriod.Text = .lngEABroughtForwardPeriod
                        txtBFApprenticeLevyPaid.Text = Format(.dblBFApprenticeLevyPaid, "################0.00")
                        If .lngApprenticeLevyBFPeriod > 0 Then
                            cboApprenticeLevyBFPeriod.Text = .lngApprenticeLevyBFPeriod
                        End If

                    End With

                End If

            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region " Form Control/Menu Events "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        'Close the form.
        Call CloseForm()

    End Sub

    Private Sub txtBFEmploymentAllowance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFEmploymentAllowance.Enter
        Call SelectText(txtBFEmploymentAllowance, 0)
    End Sub

    ''' <summary>
    ''' The result of ValidDigit replaces the typed character, and a result of zero marks the key as
    ''' rejected, so Handled suppresses it.
    ''' </summary>
    Private Sub txtBFEmploymentAllowance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBFEmploymentAllowance.KeyPress
        Dim shtChar As Short = Asc(e.KeyChar)
        shtChar = ValidDigit(shtChar, False, True)
        e.KeyChar = Chr(shtChar)

        If shtChar = 0 Then e.Handled = True
    End Sub

    Private Sub txtBFApprenticeLevyPaid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFApprenticeLevyPaid.Enter
        Call SelectText(txtBFApprenticeLevyPaid, 0)
    End Sub

    ''' <summary>
    ''' Same filtering as the employment allowance box.
    ''' </summary>
    Private Sub txtBFApprenticeLevyPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBFApprenticeLevyPaid.KeyPress
        Dim shtChar As Short = Asc(e.KeyChar)
        shtChar = ValidDigit(shtChar, False, True)
        e.KeyChar = Chr(shtChar)

        If shtChar = 0 Then e.Handled = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Call UpdateCompany()

    End Sub

    Private Sub UpdateCompany()
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim intCompanyPK As Integer
        Dim objCompany As New BRASAVEL.clsCompany
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objNotificationPanel As NORMEVEX.clsNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)
        ' Saving proceeds only when a company row was loaded and the controls in pnlMain pass
        ' validation; otherwise nothing is written and no notification appears.
        If mdrCompany IsNot Nothing And objDesign.ValidateControl(pnlMain) Then
            With mdrCompany
                ' The text is parsed, formatted to two decimals and converted back on assignment,
                ' so an entry of 12.346 is stored as 12.35.
                .dblBFEmpAllowance = Format(CDbl(txtBFEmploymentAllowance.Text), "################0.00")
                ' A positive allowance also sets two further company fields to fixed values and
                ' takes the period from the combo when it is not empty; zero or less resets the
                ' brought-forward period to 0 but leaves those two fields unchanged.
                If mdrCompany.dblBFEmpAllowance > 0 Then
                    .lngEASetAndEPSSubmittedPeriod = 1
                    .lngEmploymentAllowance = 2
                    If cboEmploymentAllowanceBFPeriod.Text <> "" Then
                        .lngEABroughtForwardPeriod = cboEmploymentAllowanceBFPeriod.Text
                    End If
                Else
                    .lngEABroughtForwardPeriod = 0
                End If

                ' The levy period is written regardless of the levy amount, unlike the allowance
                ' period above.
                .lngApprenticeLevyBFPeriod = cboApprenticeLevyBFPeriod.Text
                .dblBFApprenticeLevyPaid = Format(CDbl(txtBFApprenticeLevyPaid.Text), "################0.00")
            End With

            ' SaveRow fills colMessages, which the panel shows on both outcomes; only success
            ' clears Dirty, which in turn disables Save.
            If objCompany.SaveRow(mdrCompany, intCompanyPK, colMessages) Then
                objNotificationPanel.Show("Successfully Saved", colMessages)
                Dirty = False
            Else
                objNotificationPanel.Show("An error has occured", colMessages)
            End If
        End If

    End Sub

    Private Sub txtBFEmploymentAllowance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFEmploymentAllowance.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Both closing paths set DialogResult to Cancel, so a caller sees Cancel even after a
    ''' successful save.
    ''' </summary>
    Private Function CloseForm()

        Dim blnReturn As Boolean = True

        Dim strAnswer As String

        Try

            ' Reads the field directly rather than the property.
            If mblnDirty Then
                'Stop and check if user wants to leave without updating..
                strAnswer = MsgBox("Are you sure you wish to lose changes to this form?", vbYesNo, "Lose Changes")

                If strAnswer = vbYes Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                End If

            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Sub txtBFApprenticeLevyPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFApprenticeLevyPaid.TextChanged
        Dirty = True
    End Sub

    Private Sub cboApprenticeLevyBFPeriod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApprenticeLevyBFPeriod.TextChanged
        Dirty = True
    End Sub

    Private Sub cboEmploymentAllowanceBFPeriod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmploymentAllowanceBFPeriod.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' A valid amount is reformatted to two decimals, and that change raises TextChanged, so
    ''' leaving the box marks the form dirty even if the value is unchanged. An invalid amount only
    ''' shows a warning, and e.Cancel is not set, so focus can still move on.
    ''' </summary>
    Private Sub txtBFEmploymentAllowance_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBFEmploymentAllowance.Validating
        If ValidateControl("txtBFEmploymentAllowance") Then
            txtBFEmploymentAllowance.Text = Format(CDbl(txtBFEmploymentAllowance.Text), "################0.00")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the validator for the named control passes; any other name falls
    ''' through and returns False. On failure, only the first message is shown.
    ''' </summary>
    Private Function ValidateControl(ByVal vstrControlName As String) As Boolean

        Dim blnReturn As Boolean = False
        Dim objValidate As New BRASAVEL.clsCompanyValidate
        Dim colMessages As New List(Of GalneRen.Generic.clsMessage)

        Select Case vstrControlName


            Case "txtBFEmploymentAllowance"
                If objValidate.ValidateBFEmploymentAllowance(txtBFEmploymentAllowance.Text, colMessages) = False Then

                    Call DisplayWarningMessage(colMessages(0).MessageDescription)

                Else
                    blnReturn = True
                End If

            Case "txtBFApprenticeLevyPaid"
                If objValidate.ValidateBFApprenticeLevyPaid(txtBFApprenticeLevyPaid.Text, colMessages) = False Then

                    Call DisplayWarningMessage(colMessages(0).MessageDescription)

                Else
                    blnReturn = True
                End If

        End Select

        Return blnReturn

    End Function

    Private Sub txtBFApprenticeLevyPaid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBFApprenticeLevyPaid.Validating
        If ValidateControl("txtBFApprenticeLevyPaid") Then
            txtBFApprenticeLevyPaid.Text = Format(CDbl(txtBFApprenticeLevyPaid.Text), "################0.00")
        End If
    End Sub

#End Region

End Class
