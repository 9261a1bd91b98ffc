Imports BRASAVEL

Partial Public Class frmNESTNewEmployer
    Inherits System.Windows.Forms.Form

    'Variables used in our Date Picker control

    Private WithEvents radContLevelBasic As System.Windows.Forms.RadioButton
    Private WithEvents dtpStagingDate As System.Windows.Forms.DateTimePicker
    Private WithEvents cboCountry As System.Windows.Forms.ComboBox

#Region "Controls"
    'We handle our due date
    Private Sub PaymentDueBasisRadioControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPaymentDueSpecificDays.MouseClick, radPaymentDueRelativeDays.MouseClick, radPaymentDueDefault.MouseClick
        'In certain instances we need to enable or disable the days after period end option
        Try
            'Check that we are working with a radio button
            If CType(sender, System.Windows.Forms.RadioButton).Name = "radPaymentDueDefault" Then
                'Now we know the radio button has been cleicked, we need to set the rest manually
                Me.radPaymentDueDefault.Checked = True
                ' All three Checked values are set in each branch, so only one payment-due option
                ' is ever shown as selected.
                Me.radPaymentDueRelativeDays.Checked = False
                Me.radPaymentDueSpecificDays.Checked = False

                'Enable/disable controls appropriately
                Me.cboDaysAfterEndPeriod.Enabled = False
                Me.radPaymentDueSpecificDayOnPRP.Enabled = False
                Me.radPaymentDueSpecificDayAfterPRP.Enabled = False
                Me.txtPaymentDueSpecificDayOnDay.Enabled = False
                ' Tag is cleared whenever the specific-day box is disabled. The specific-days
                ' branch leaves Tag as it is.
                Me.txtPaymentDueSpecificDayOnDay.Tag = ""
            ElseIf CType(sender, System.Windows.Forms.RadioButton).Name = "radPaymentDueRelativeDays" Then
                'Now we know the radio button has been cleicked, we need to set the rest manually
                Me.radPaymentDueDefault.Checked = False
                Me.radPaymentDueRelativeDays.Checked = True
                Me.radPaymentDueSpecificDays.Checked = False

                'Enable/disable controls appropriately
                Me.cboDaysAfterEndPeriod.Enabled = True
                Me.radPaymentDueSpecificDayOnPRP.Enabled = False
                Me.radPaymentDueSpecificDayAfterPRP.Enabled = False
                Me.txtPaymentDueSpecificDayOnDay.Enabled = False
                Me.txtPaymentDueSpecificDayOnDay.Tag = ""
            Else
                'Now we know the radio button has been cleicked, we need to set the rest manually
                Me.radPaymentDueDefault.Checked = False
                Me.radPaymentDueRelativeDays.Checked = False
                Me.radPaymentDueSpecificDays.Checked = True

                'Enable/disable controls appropriately
                Me.cboDaysAfterEndPeriod.Enabled = False
                ' The on and after options are enabled here, but their Checked state is left as it
                ' was.
                Me.radPaymentDueSpecificDayOnPRP.Enabled = True
                Me.radPaymentDueSpecificDayAfterPRP.Enabled = True
                Me.txtPaymentDueSpecificDayOnDay.Enabled = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub radPaymentDueSpecificDayControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPaymentDueSpecificDayOnPRP.Click, radPaymentDueSpecificDayAfterPRP.Click
        'Set a mutually exclusive alternative to the radio buttons
        Try
            ' The branch is picked by control name. If a button is renamed, every click falls
            ' through to the Else branch.
            If CType(sender, System.Windows.Forms.RadioButton).Name = "radPaymentDueSpecificDayOnPRP" Then
                Me.radPaymentDueSpecificDayOnPRP.Checked = True
                Me.radPaymentDueSpecificDayAfterPRP.Checked = False
            Else
                Me.radPaymentDueSpecificDayOnPRP.Checked = False
                Me.radPaymentDueSpecificDayAfterPRP.Checked = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub ContributionLevelControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles radContLevelEnhanced.Click, radContLevelBasic.Click
        'Set a mutually exclusive alternative to the radio buttons
        Try
            ' Matched by name as well, so a renamed Basic button acts as Enhanced.
            If CType(sender, System.Windows.Forms.RadioButton).Name = "radContLevelBasic" Then
                Me.radContLevelBasic.Checked = True
                Me.radContLevelEnhanced.Checked = False
            Else
                Me.radContLevelBasic.Checked = False
                Me.radContLevelEnhanced.Checked = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub dtpStagingDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpStagingDate.KeyDown
        Try
            'most of the keys are simply ignored
            e.SuppressKeyPress = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Every key is suppressed, so the staging date is never typed and the picker changes only
    ''' through its drop-down or arrows. Each change is snapped to the first of a month. For
    ''' example, with the stored value 1 March, a new value of 15 March is later than 2 March, so it
    ''' becomes 1 March and then 1 February. A new value of 28 February becomes 1 February and then
    ''' 1 March.
    ''' </summary>
    Private Sub dtpStagingDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStagingDate.ValueChanged
        Try
            ' Assigning dtpStagingDate.Value below raises ValueChanged again, and this flag stops
            ' those nested calls from snapping the date a second time.
            If Me.mblnValueMidChange = False Then
                'mark this value as being off limits for the duration of this event.'
                mblnValueMidChange = True

                'Check if we are working with a value that is from the next month.  Key down
                'will ignore the change within the last day of the month so this will
                'initiate the month change.
                If Me.dtpStagingDate.Value > Me.mdtmStagingDate.AddDays(1) Then
                    'go back to the start of the month'
                    Me.dtpStagingDate.Value = New Date(Me.dtpStagingDate.Value.Year, Me.dtpStagingDate.Value.Month, 1)

                    'then take away a month'
                    Me.dtpStagingDate.Value = Me.dtpStagingDate.Value.AddMonths(-1)

                Else
                    'Here we are working with a month before the original.

                    'go back to the start of the month'
                    Me.dtpStagingDate.Value = New Date(Me.dtpStagingDate.Value.Year, Me.dtpStagingDate.Value.Month, 1)

                    'then add a month'
                    Me.dtpStagingDate.Value = Me.dtpStagingDate.Value.AddMonths(1)

                End If

                'Store this value as the last known value'
                Me.mdtmStagingDate = Me.dtpStagingDate.Value

                'remove the off limits mark.'
                Me.mblnValueMidChange = False
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

    Private Sub btnUpdateCompany_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateCompany.Click
        Dim frmTemp As frmCompany
        Try
            'Create a new instance to add a company to payroll
            frmTemp = New frmCompany
            With frmTemp
                .ShowDialog()
            End With

            'Update our form with any new information
            PopulateCompanyInfo()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPensionSchemeMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPensionSchemeMaintenance.Click
        Dim blnTemp As Boolean = True
        Dim frmTemp As frmPensionMaintenance
        Try
            'We first close this form down'
            Me.Close()

            'Create a new instance to add a pension scheme
            frmTemp = New frmPensionMaintenance
            With frmTemp
                .StartPKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
                .ShowDialog()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub btnGetNestSchemeDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNestSchemeDetails.Click
        Dim frmTemp As frmNESTRetrieveCurrentSetUpDetails
        Try
            'We first close this form down'
            Me.Close()

            'Create a new instance to retrieve the current scheme details
            frmTemp = New frmNESTRetrieveCurrentSetUpDetails
            With frmTemp
                .ShowDialog()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub lnkNestLogin_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkKBSchemeSetup.LinkClicked
        Try
            Process.Start("https://www.payroll-software.example/knowledgebase/nest-scheme-setup/")
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strWebAddress As String = "http://www.nest.co.uk/"
        Try
            System.Diagnostics.Process.Start(strWebAddress)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub txtPostCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.Leave
        CheckPostcode()
    End Sub
    ''' <summary>
    ''' Only a country of exactly "United Kingdom" is checked. Any other country is treated as valid
    ''' and reset to white.
    ''' </summary>
    Private Function CheckPostcode()
        'This validates the postcode and will return true if the postcode is valid
        Dim blnReturn As Boolean = False
        Dim objValidate As New GalneRen.Payroll.Validate.clsValidate
        Try
            'This will only fire if we have a UK address
            If cboCountry.Text = "United Kingdom" Then
                'Use shared class to validate postcode
                If objValidate.ValidPostCode(txtPostCode.Text) Then
                    txtPostCode.BackColor = System.Drawing.Color.White
                    blnReturn = True
                Else
                    ' A light red background marks the field as invalid.
                    txtPostCode.BackColor = System.Drawing.Color.FromArgb(253, 209, 209)
                End If
            Else
                txtPostCode.BackColor = System.Drawing.Color.White
                blnReturn = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    Private Sub txtEmailAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.Leave
        CheckEmail()
    End Sub
    Private Function CheckEmail()
        'This validates the email address and will return true if the email address is valid
        Dim blnReturn As Boolean = True
        Dim objValidate As New GalneRen.Payroll.Validate.clsValidate
        Try
            'Use shared class to validate email address
            If objValidate.ValidEmailAddress(txtEmailAddress.Text) Then
                txtEmailAddress.BackColor = System.Drawing.Color.White
            Else
                txtEmailAddress.BackColor = System.Drawing.Color.FromArgb(253, 209, 209)
                blnReturn = False
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim blnReturn As Boolean
        Dim intSubmissionID As Integer
        Dim clsNestTR As New NorteTor.NEST.NESTSetupNewEmployer.clsNESTSetupNewEmployer
        Dim frmParams As New NorteTor.NEST.NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData
        Dim strTokenKey As String = ""
        Dim howmanypollstries As Integer = 1
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        ' Cancellation is checked only once, before submitting. After that point the submit and
        ' the polls always run to the end.
        If bw.CancellationPending Then
            e.Cancel = True
        Else
            Try
                ' The argument must be a two-item array with the form data first and the token
                ' second. TryCast gives Nothing for either one if its type does not match.
                frmParams = TryCast(e.Argument(0), NorteTor.NEST.NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData)
                strTokenKey = TryCast(e.Argument(1), String)

                mstrCurrentProcess = "Submitting to NEST..."
                bw.ReportProgress(0)

                'submit the new employer'
                blnReturn = clsNestTR.SubmitNewEmployer(frmParams, CInt(gobjGlobalData.CurrentCompany.PKCompany), strTokenKey, intSubmissionID, mlsBLLMessage)

                'If we have success then poll for the response'
                If blnReturn Then
                    ' At most three polls, each after a 10 second wait, so a successful submit can
                    ' keep the worker busy for about 30 seconds plus the calls.
                    Do While howmanypollstries < 4
                        mstrCurrentProcess = "Requesting Response - Attempt " & howmanypollstries & " of 3..."
                        bw.ReportProgress(20)
                        System.Threading.Thread.Sleep(10000)
                        blnReturn = clsNestTR.PollSetupNewEmployer(intSubmissionID, strTokenKey, False, mlsBLLMessage)
                        If blnReturn Then
                            ' The list is emptied on success so the pending-response check in
                            ' bw_Completed finds nothing and reports the employer as set up. After
                            ' three failed polls, whatever the polls left in the list decides the
                            ' completion text.
                            mlsBLLMessage.Clear()
                            Exit Do
                        End If
                        howmanypollstries = howmanypollstries + 1
                    Loop


                Else
                    ' A failed submit ends as Cancelled, so bw_Completed shows the messages the
                    ' submit call left in mlsBLLMessage and turns Next and Back back on.
                    e.Cancel = True
                End If
            Catch ex As Exception
                ' Exceptions are passed on to e.Error, so bw_Completed reports them as a failed
                ' submission.
                Throw
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The percentage is ignored and only the current process text is shown.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        'Will update my processing'
        Me.LoadingPanel.Message1 = mstrCurrentProcess
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim nestHelper As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strTransactionGuid As String = ""

        Try
            ' Cancelled is checked before Error. A failed submit sets Cancel and so always shows
            ' the message list, never an exception text.
            If e.Cancelled Then
                'reopen the back button to allow the user to go back
                btnNext.Enabled = True
                btnBack.Visible = True

                'reset the panel back'
                Me.LoadingPanel.processFailed("Submission Failed")

                'We first reset the panel control and offer a back button if required'
                Me.LoadingPanel.ErrorList = mlsBLLMessage
            Else
                If Not e.Error Is Nothing Then
                    Me.LoadingPanel.processFailed("Submission Failed")
                    ' The inner exception is appended in full when there is one, so the user sees
                    ' its whole text and not just its message.
                    mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString & If(e.Error.InnerException Is Nothing, "", " - " & e.Error.InnerException.ToString), clsEnum.enmMessageType.Error))
                    Me.LoadingPanel.ErrorList = mlsBLLMessage
                Else
                    If nestHelper.IsMessageListPendingResponse(mlsBLLMessage, strTransactionGuid) Then
                        Me.LoadingPanel.processComplete("Successfully Sent and Awaiting Processing", "Go to Auto Enrolment > Retrieve Pending Submissions", strTransactionGuid)
                    Else
                        Me.LoadingPanel.processComplete("New Employer Successfully Setup", "", "")
                    End If
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub txtTelephone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelephone.KeyDown
        Try

            ' Determine whether pressed keys are valid
            'Clear last time values.
            mblnTelephoneKeyPressNotNumber = False
            'If Key is not number or backspace it's ignored!
            If ((e.KeyCode < 48) OrElse (e.KeyCode > 57)) AndAlso ((e.KeyCode < 96) OrElse (e.KeyCode > 105)) Then
                If e.KeyCode <> Keys.Back Then
                    mblnTelephoneKeyPressNotNumber = True
                End If
            End If
            'User mustn't press shift (shift key + numeric is a possibility)
            If ModifierKeys = Keys.Shift Then
                mblnTelephoneKeyPressNotNumber = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub txtTelephone_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelephone.KeyPress
        ' KeyPress can be fired with a KeyDown event, meaning backspace can fire a KeyPress.
        'Now set when this event will be executed.
        If mblnTelephoneKeyPressNotNumber Or (Me.txtTelephone.TextLength > 20 AndAlso e.KeyChar <> ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub
End Class
