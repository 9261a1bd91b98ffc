' Runs a four-step wizard that links the application to a portal. Step 1 takes a username,
' password and activation key; step 2 asks whether to synchronise now; step 3 shows
' synchronisation progress, and step 4 shows success without synchronising. NavigateWizard has no
' separate step variable: it works out the current step from which panel is visible, and
' ResetPanels hides them all. Choosing to synchronise starts bgWorker, whose DoWork saves the
' login, activates the connection and syncs every company. DoWork passes progress text through
' mstrProgressMessage, and RunWorkerCompleted gives the shared mlsBLLMessage list to LoadingPanel
' along with an outcome.
Imports System.Security.Cryptography
Imports BRASAVEL
Imports CyteFen.Complex
Imports GalneRen.Generic

Friend Class frmPortalSettingsActivateLink

    ''' <summary>
    ''' DoWork writes this before each ReportProgress(0) and ProgressChanged reads it on the UI
    ''' thread; the reported percentage is always 0, so this string is the only progress data
    ''' passed.
    ''' </summary>
    Dim mstrProgressMessage As String = ""
    Dim mthrSyncCompanies As Threading.Thread
    ''' <summary>
    ''' Step 1, DoWork and RunWorkerCompleted all share this list, and RunWorkerCompleted hands the
    ''' same instance to LoadingPanel.ErrorList. Nothing clears it, so messages from earlier
    ''' attempts on the same form stay in it.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)

    Private Sub FormLoad(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles Me.Load

        '**************************************************************
        '   FormLoad Event
        '       Sets up the form ready for input
        '**************************************************************

        'Create class instances

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        ' Exceptions from design, icon or initialisation are shown instead of being rethrown, so
        ' the form still opens.
        Try
            'Design options

            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            'Then initialise the form
            Initialise()

            'Set dirty save flags
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception

            'Display error message

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    '*************************************************************************************
    '   Initialise
    '       This routine is used to setup the form ready for input
    '       
    '*************************************************************************************
    Private Function Initialise() As Boolean

        '   Call populate procedure to fill form with data
        Populate()

    End Function

    Private Sub Populate()

        '****************************************************************************************
        '   Populate
        '       General routine to populate the form and show the first wizard step
        '       
        '****************************************************************************************

        Try

            'Adjust form controls default adjusments
            AdjustFormControls(Me)
            ' Action 0 always lands on step 1, whatever panel was visible before.
            NavigateWizard(0)

        Catch ex As Exception

            'Display error message

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Action codes are 0 = start, 1 = next, 2 = back, and any other value changes nothing.
    ''' Exceptions are shown here and not rethrown, so the button handlers' own Try blocks only
    ''' catch failures outside this method.
    ''' </summary>
    Private Function NavigateWizard(ByVal qgWizardAction As Integer) As Boolean

        '**************************************************************************************************
        '   Navigation
        '       0 = start, 1 = next, 2 = back
        '       Based on the action change panels
        '**************************************************************************************************
        Dim bllAccount As New clsAccount

        Try
            '   Start
            If qgWizardAction = 0 Then

                '   Reset all panels invisible
                ResetPanels()
                pnlStep1.Visible = True
                lblHeader.Text = "Step 1 - Configure Link to Portal "

                ' Back is hidden on the first step because there is no earlier panel.
                btnBack.Visible = False

                '   Next
            ElseIf qgWizardAction = 1 Then

                ' For Next, the visible panel is checked before ResetPanels hides it. If all three
                ' fields are blank or whitespace-only, nothing changes and no message appears. If
                ' neither step 1 nor step 2 is visible, Next does nothing.
                If pnlStep1.Visible Then
                    '   Sub-panel data validation for panel 1
                    If txtUsername.Text.Trim.Length > 0 And txtPassword.Text.Trim.Length > 0 And txtActivationKey.Text.Trim.Length > 0 Then

                        'Reset all panels invisible
                        ResetPanels()

                        ' The status image and label are shown even though every step panel has
                        ' just been hidden; they carry the activation result.
                        imgActivateStatus.Visible = True
                        lblActivationStatus_body.Visible = True

                        If ActivateLink() Then
                            ' The portal login is saved here only when no Portal
                            ' credential account exists yet.
                            If bllAccount.IsAccountTypeAlreadyPresent(GalneRen.Payroll.Enums.AccountType.Portal, GalneRen.Payroll.Enums.CredentialType.DB, 0, 0) = False Then
                                If Not bllAccount.SavePortalLogin(txtUsername.Text, txtPassword.Text, mlsBLLMessage) Then
                                    imgActivateStatus.Image = My.Resources.FailureTickPurple_30x30
                                    lblActivationStatus_body.Text = "Unable to store Portal credentials"
                                End If
                            End If

                            lblActivationStatus_body.Text = "Activating Link..."
                            ' Back stays hidden on step 2, and the Close button becomes the way
                            ' out.
                            pnlStep2.Visible = True
                            lblHeader.Text = "Step 2 - Configure Company Activation"
                            btnClose.Text = "Close"
                            btnBack.Visible = False


                        Else
                            ' ResetPanels has already hidden every step panel, so after a failed
                            ' activation only this status image and message are visible.
                            imgActivateStatus.Image = My.Resources.FailureTickPurple_30x30
                            lblActivationStatus_body.Visible = True
                            lblActivationStatus_body.Text = "Error activating account. Please check your details."

                        End If

                    End If

                ElseIf pnlStep2.Visible Then

                    'Reset all panels invisible
                    ResetPanels()

                    ' This is the last Next in the wizard: Next is hidden on both branches. The
                    ' radio choice decides between a live sync (step 3) and immediate success
                    ' (step 4).
                    btnClose.Text = "Finish"
                    pnlStep2.Visible = False
                    If radSyncNow_body.Checked Then
                        pnlStep3.Visible = True
                        pnlStep4.Visible = False
                        lblHeader.Text = "Step 3 - Synchronise Companies"
                        ' Next is hidden right after the worker starts, so it cannot be started a
                        ' second time from this button.
                        bgWorker.RunWorkerAsync()
                        btnNext.Visible = False

                    Else
                        btnNext.Visible = False
                        pnlStep3.Visible = False
                        pnlStep4.Visible = True
                        lblHeader.Text = "Step 3 - Successfully Activated"

                    End If
                End If


                'Back
            ElseIf qgWizardAction = 2 Then
                'Reset all panels invisible
                ResetPanels()

                If pnlStep3.Visible Or pnlStep4.Visible Then
                    pnlStep2.Visible = True
                    lblHeader.Text = "Step 2 - Configure Company Activation"
                    btnClose.Text = "Close"

                End If

            End If

        Catch ex As Exception
            'Display error message
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    ''' <summary>
    ''' Hides all four step panels; callers then show the one they want.
    ''' </summary>
    Private Sub ResetPanels()

        'Reset all panels invisible

        pnlStep1.Visible = False
        pnlStep2.Visible = False
        pnlStep3.Visible = False
        pnlStep4.Visible = False

    End Sub

    ''' <summary>
    ''' Returns True unless the Try block raises an exception, in which case the error is shown and
    ''' False is returned.
    ''' </summary>
    Public Function ActivateLink() As Boolean

        Dim lstMessage As New List(Of String)
        Dim objBLLMessage = New clsBLLMessage
        Dim sharedMessage As New List(Of GalneRen.Generic.clsMessage)

        Try

            ActivateLink = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
            ActivateLink = False

        End Try

    End Function

    Public Function SyncPortalData() As Boolean

    End Function

    ''' <summary>
    ''' The result is blnReturn, which starts as False. Messages in sharedMessage are copied into
    ''' the caller's ByRef list in Finally, and only when blnCommitTransaction is True, so the copy
    ''' happens whether or not an exception was shown.
    ''' </summary>
    Private Function SendInformationToPortal(ByVal vlngPKCompany As Integer, ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean

        Dim blnReturn As Boolean = False

        Dim bllPortalCompany As New clsPortalCompany
        Dim dstPortalCompany As New DORVAVO.Datasets.Extended.dstxPortalCompany.vwPortalCompanyDataTable

        Dim bllPortalEmployee As New clsPortalEmployee
        Dim dstPortalEmployee As New DORVAVO.Datasets.Extended.dstxPortalEmployee.vwPortalEmployeeDataTable

        Dim blnCommitTransaction As Boolean = False
        Dim objBLLMessage As New clsBLLMessage
        Dim sharedMessage As New List(Of GalneRen.Generic.clsMessage)

        Try


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            If blnCommitTransaction Then
                objBLLMessage.ConvertSharedMessageToBLLMessage(sharedMessage, rlsBLLError)
            End If
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' The caption switches between "Close" and "Finish", but both simply close the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        '**************************************************************
        'Close button
        'Close the form
        '**************************************************************

        Me.Close()

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click

        '**************************************************************
        'Next button
        'Move the wizard to the next step
        '**************************************************************
        Try
            NavigateWizard(1)

        Catch ex As Exception

            'Display error message
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click

        '**************************************************************
        'Back button
        'Move the wizard to the previous step
        '**************************************************************
        Try
            NavigateWizard(2)

        Catch ex As Exception

            'Display error message
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It loads the configuration and, if the link is not yet active,
    ''' saves the login, activates the connection, syncs all companies, then records the activation
    ''' and refreshes the current company. Setting e.Cancel makes RunWorkerCompleted report
    ''' "Cancelled". Exceptions are caught and shown here, so they do not reach e.Error.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork

        Dim blnCommitTransaction As Boolean = True
        Dim dtbCompanyKeyFields As New DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable
        Dim bllCompany As New BRASAVEL.clsCompany
        Dim dalCompany As New DORVAVO.clsDALCompany
        Dim intRowCount As Integer = 0
        Dim username As String = txtUsername.Text
        Dim password As String = txtPassword.Text
        Dim bllPortalLogin As New CyteFen.Complex.clsSync
        Dim bllAccount As New BRASAVEL.clsAccount
        Dim bllConfiguration As New BRASAVEL.clsConfiguration
        Dim dtConfiguration As New DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable
        Try
            blnCommitTransaction = bllConfiguration.GetConfigurationRows(dtConfiguration)
            ' If the link is already active, an Information message is added and the run is
            ' cancelled, so the panel shows "Synchronisation Cancelled" with that message in the
            ' list.
            If bllConfiguration.IsPortalLinkActivated(dtConfiguration) = False Then
                'If they have already got a credential account then need to update
                'Otherwise store the login in the credentials table

                If Not bllAccount.SavePortalLogin(username, password, mlsBLLMessage) Then
                    bgWorker.CancelAsync()

                End If

                mstrProgressMessage = "Activating connection to portal..."
                bgWorker.ReportProgress(0)
                ' The current user's key is converted with CInt and sent along with the activation
                ' key the user typed.
                If bllPortalLogin.ActivatePortalConnection(CInt(gobjGlobalData.CurrentUser.PKUser), txtActivationKey.Text, mlsBLLMessage) Then

                    mstrProgressMessage = "Synchronising companies..."
                    bgWorker.ReportProgress(0)
                    If bllPortalLogin.FirstTimeSyncOfAllCompaniesAfterActivation(True, CInt(gobjGlobalData.CurrentUser.PKUser), mlsBLLMessage) Then
                        ' Activation is saved only after the full sync succeeds; if the sync
                        ' fails, the configuration status is left as it was.
                        SetPortalActivationToComplete(dtConfiguration)

                        mstrProgressMessage = "Synchronisation complete."
                        bgWorker.ReportProgress(0)
                        RepopulateGlobalCurrentCompany()
                    Else
                        blnCommitTransaction = False
                    End If

                    If Not blnCommitTransaction Then
                        e.Cancel = True

                    End If

                Else
                    blnCommitTransaction = False
                    e.Cancel = True
                    ' Exit Try jumps past the rest of the Try block straight to the end of the
                    ' method, with the run already marked cancelled.
                    Exit Try
                End If
            Else
                mlsBLLMessage.Add(New clsBLLMessage("Portal link already activated!", clsEnum.enmMessageType.Information))
                e.Cancel = True


            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Uses the first row of the configuration table DoWork loaded, so that table needs at least
    ''' one row; if it is empty, Rows(0) throws and DoWork's Catch shows the error. Messages from
    ''' SaveRow stay in the local list and do not reach mlsBLLMessage.
    ''' </summary>
    Private Sub SetPortalActivationToComplete(ByVal dtConfiguration As DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable)
        Dim drwConfiguration As DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationRow
        Dim decError As Integer

        Dim bllConfiguration As New BRASAVEL.clsConfiguration
        drwConfiguration = dtConfiguration.NewRow
        Dim lstBLLMessage As New List(Of clsBLLMessage)


        drwConfiguration = dtConfiguration.Rows(0)
        drwConfiguration.lngenmPortalActivationStatus = GalneRen.Portal.Enums.PortalActivationStatus.Active
        bllConfiguration.SaveRow(drwConfiguration, decError, lstBLLMessage)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it can update LoadingPanel with the latest text written by DoWork.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        Me.LoadingPanel.Message1 = mstrProgressMessage
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()

    End Sub

    ''' <summary>
    ''' Cancelled is checked before Error, and success is assumed only when neither is set.
    ''' ErrorList is assigned first, so the panel already holds the worker's messages when
    ''' processMessages runs.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        Me.LoadingPanel.ErrorList = mlsBLLMessage

        If e.Cancelled Then
            Me.LoadingPanel.processMessages("Synchronisation Cancelled")
        ElseIf Not (e.Error Is Nothing) Then
            ' Only exceptions that escape DoWork's own Catch get here.
            mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString + " - " + e.Error.InnerException.ToString, clsEnum.enmMessageType.Error))
            Me.LoadingPanel.processMessages("Synchronisation Failed")
        Else
            Me.LoadingPanel.processMessages("Synchronisation Successful")

        End If
        ' The panel is shown and brought forward only after its messages are set, so it appears
        ' over the step panels with the final outcome.
        Me.LoadingPanel.Visible = True
        Me.LoadingPanel.BringToFront()
    End Sub

End Class
