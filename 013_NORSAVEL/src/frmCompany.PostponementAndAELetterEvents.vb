' Tracks edits on the company form's postponement and AE letter controls, and stages AE letter
' records until they are written. While the form's Populated flag is set, the postponement
' handlers set Dirty and often a section flag, and the AE letter handlers set DirtyAELetter. The
' pension fund combo drives the AE letter section: choosing a fund loads that fund's record
' through gobjVELRERIX into mcolCompanyAELetterss and shows it. SaveAELetters validates the fields
' and copies them into one staged record per fund in mcolSavedCompanyAELetterss, and
' UpdateCompanyAELetters then inserts or updates every staged record.
' intPreviousIndexCompanyLetter holds the last fund index so that unsaved letter edits can be
' guarded. Most error handlers re-raise with a method-specific Source; the save and add-contacts
' buttons and SaveAELetters show the error instead.
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form


#Region "Event Handlers and Validators"

    ''' <summary>
    ''' The mask itself keeps a rejected character out of the text; this handler only passes the
    ''' control and position 0 to modMain.SelectMaskedEditText.
    ''' </summary>
    Private Sub mecDelayAssessmentDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDelayAssessmentDate.MaskInputRejected
        modMain.SelectMaskedEditText(mecDelayAssessmentDate, 0)
    End Sub

    Private Sub mecDelayAssessmentDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDelayAssessmentDate.TextChanged
        ' The Populated check, repeated in most handlers below, ignores changes the code makes
        ' while filling the form. Only user edits made after loading mark it as changed.
        If Me.Populated Then
            Me.Dirty = True
            ' The form-wide Dirty flag does not say what changed, so this date also raises its own
            ' section flag.
            Me.DirtyDelayAssessment = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when a radio button is cleared as well as when it is set, so one user
    ''' choice can run this twice; setting Dirty twice does no harm.
    ''' </summary>
    Private Sub radNewEmpPayPeriodPostponement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNewEmpPayPeriodPostponement.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Click and SelectedIndexChanged are both handled, so even a click that leaves the selection
    ''' unchanged marks the monthly new-employee postponement as edited.
    ''' </summary>
    Private Sub cboNewEmpMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpMonthly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyMonthlyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmpMonthly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpMonthly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyMonthlyNewEmpPostponement = True
        End If
    End Sub

    ''' <summary>
    ''' The weekly, two-weekly and four-weekly new-employee combos repeat the monthly pattern, and
    ''' each raises its own section flag.
    ''' </summary>
    Private Sub cboNewEmpWeekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpWeekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyWeeklyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmpWeekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpWeekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyWeeklyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmp2Weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmp2Weekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty2WeeklyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmp2Weekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmp2Weekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty2WeeklyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmp4Weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmp4Weekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty4WeeklyNewEmpPostponement = True
        End If
    End Sub

    Private Sub cboNewEmp4Weekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmp4Weekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty4WeeklyNewEmpPostponement = True
        End If
    End Sub
    Private Sub radNewEmpOwnPostponement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNewEmpOwnPostponement.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' The new-employee assessment postponement combo has its own flag, DirtyDelayNewEmpAssessment,
    ''' separate from the frequency flags.
    ''' </summary>
    Private Sub cboNewEmpPostponeAssess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpPostponeAssess.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyDelayNewEmpAssessment = True
        End If
    End Sub

    Private Sub cboNewEmpPostponeAssess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNewEmpPostponeAssess.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyDelayNewEmpAssessment = True
        End If
    End Sub

    ''' <summary>
    ''' The EJ frequency combos follow the new-employee pattern, with a separate set of EJ section
    ''' flags.
    ''' </summary>
    Private Sub cboEJ4Weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJ4Weekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty4WeeklyEJPostponement = True
        End If
    End Sub

    Private Sub cboEJ4Weekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJ4Weekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty4WeeklyEJPostponement = True
        End If
    End Sub

    Private Sub cboEJ2Weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJ2Weekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty2WeeklyEJPostponement = True
        End If
    End Sub

    Private Sub cboEJ2Weekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJ2Weekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.Dirty2WeeklyEJPostponement = True
        End If
    End Sub

    Private Sub radEJOwnPostponement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEJOwnPostponement.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Only the form-wide Dirty flag is set for this combo, in both its Click and
    ''' SelectedIndexChanged handlers.
    ''' </summary>
    Private Sub cboEJPostponeAssess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJPostponeAssess.Click
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub cboEJPostponeAssess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJPostponeAssess.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' This radio is handled on both Click and CheckedChanged, so either event alone is enough to
    ''' mark the form dirty.
    ''' </summary>
    Private Sub radEJOwnPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEJOwnPostponement.Click
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub radEJPayPeriodPostponement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEJPayPeriodPostponement.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub radEJPayPeriodPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEJPayPeriodPostponement.Click
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Starting from e.Cancel means this handler can only add a cancel, never lift one set earlier.
    ''' ValidateControl finds its rule by the control's name as a string, so renaming the control
    ''' means changing this string too. A cancelled Validating keeps focus in the date field.
    ''' </summary>
    Private Sub mecDelayAssessmentDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDelayAssessmentDate.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("mecDelayAssessmentDate") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub chkProRataAgreement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProRataAgreement.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub chkProRataAgreement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProRataAgreement.Click
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Both alignment radios rebuild the staging postponement combo from
    ''' radPRPAlignTaxPeriod.Checked. The argument is True when tax-period alignment is chosen and
    ''' False for relevant-pay-period alignment. This runs on Validated with no Populated check.
    ''' </summary>
    Private Sub radPRPAlignRelevantPayPeriod_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPRPAlignRelevantPayPeriod.Validated
        PopulateStagingPostponementCbo(radPRPAlignTaxPeriod.Checked)
    End Sub

    Private Sub radPRPAlignTaxPeriod_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPRPAlignTaxPeriod.Validated
        PopulateStagingPostponementCbo(radPRPAlignTaxPeriod.Checked)
    End Sub

    ''' <summary>
    ''' Moves to the next tab by index, so the order of the tab pages decides which page comes next.
    ''' </summary>
    Private Sub cmdAELetterMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAELetterMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Handles a change of fund in three steps: guard against losing unsaved letter edits, load or
    ''' clear the letter fields, then record the new index. Entry 0 means no fund. For example,
    ''' moving from index 2 to 0 clears and disables the fields, while moving to 3 loads fund 3's
    ''' stored letter.
    ''' </summary>
    Private Sub cboAELetterPension_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAELetterPension.SelectedIndexChanged
        Dim objDataItem As DataItem
        Dim strMessage As String
        Dim lngAnswer As Long
        Dim lngPKPensionFund As Long
        On Error GoTo ErrLabel

        If Me.Populated Then

            ' The prompt appears only when there are unsaved letter edits and the index has really
            ' moved, so selecting the same entry again is silent.
            If Me.DirtyAELetter And intPreviousIndexCompanyLetter <> cboAELetterPension.SelectedIndex Then
                strMessage = "Are you sure you want to lose the changes you have made to Company AE Letter  ?"
                lngAnswer = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
                If lngAnswer = MsgBoxResult.No Then
                    ' Setting SelectedIndex here re-enters this handler, and with Populated off
                    ' the nested call skips straight to the tail. There the restored index equals
                    ' intPreviousIndexCompanyLetter, so DirtyAELetter stays set and the user's
                    ' edits are kept.
                    Me.Populated = False
                    Me.cboAELetterPension.SelectedIndex = intPreviousIndexCompanyLetter
                    Me.Populated = True
                    Exit Sub
                End If
            End If

            If cboAELetterPension.SelectedIndex = 0 Then
                ClearCompanyAELetters()
                CompanyAELettersEnabling(False)
            Else

                ' With one item or fewer, lngPKPensionFund keeps its default of 0, and the record
                ' lookup is made for fund 0.
                If cboAELetterPension.Items.Count > 1 Then
                    objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                    lngPKPensionFund = CLng(objDataItem.ID)
                End If


                ' The lookup fills mcolCompanyAELetterss, and the first item is shown (the
                ' collection is indexed from 1). If the call succeeds with no records, the fields
                ' keep their current contents and enabled state. If the call fails, the fields are
                ' cleared but enabled, so a new letter can be entered.
                If gobjVELRERIX.TorteTecSelectCompanyAELetterRecord(CInt(mobjCompany.PKCompany), CInt(lngPKPensionFund), mcolCompanyAELetterss) Then

                    If mcolCompanyAELetterss.Count > 0 Then
                        mobjCompanyAELetters = mcolCompanyAELetterss.Item(1)

                        PopulateCompanyAELetters(mobjCompanyAELetters)
                        CompanyAELettersEnabling(True)
                    End If
                Else
                    ClearCompanyAELetters()
                    CompanyAELettersEnabling(True)
                End If

            End If

        End If

        ' Clearing or filling the fields fires their change handlers, which set DirtyAELetter
        ' while Populated is on. Resetting it whenever the index has moved undoes that side
        ' effect. It also drops edits the user agreed to lose.
        If cboAELetterPension.SelectedIndex <> intPreviousIndexCompanyLetter Then
            Me.DirtyAELetter = False
        End If

        ' This index is compared on the next change, both for the discard prompt and for the reset
        ' above.
        intPreviousIndexCompanyLetter = cboAELetterPension.SelectedIndex

        Exit Sub

ErrLabel:
        ' A Source of "NORSAVEL" in any case is replaced by this method's name before re-raising,
        ' so the caller can tell where the error began. Sources already set deeper down are kept.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboAELetterPension_SelectedIndexChanged"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' AE letter controls raise only DirtyAELetter. The form-wide Dirty flag is set later, when
    ''' SaveAELetters stages the letter.
    ''' </summary>
    Private Sub cboGeneralAEQueries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGeneralAEQueries.SelectedIndexChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub cboSignatoryAELetters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSignatoryAELetters.SelectedIndexChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub chkApplyDCPhasing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyDCPhasing.CheckedChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub cboEmpOptOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpOptOut.SelectedIndexChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub txtHowToOptOut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHowToOptOut.KeyPress
    End Sub

    ''' <summary>
    ''' Each keystroke in the opt-out text raises DirtyAELetter, so the discard prompt appears even
    ''' after a one-character edit.
    ''' </summary>
    Private Sub txtHowToOptOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHowToOptOut.TextChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub cboEmpOptIn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpOptIn.SelectedIndexChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub txtHowToOptInNewEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHowToOptInNewEmp.KeyPress
    End Sub

    Private Sub txtHowToOptInNewEmp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHowToOptInNewEmp.TextChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub


    Private Sub chkEmpRejoinOnceIn12months_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmpRejoinOnceIn12months.CheckedChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub
    ''' <summary>
    ''' With a real fund selected, the stored letter is reloaded for the company in
    ''' gobjGlobalData.CurrentCompany. With entry 0 or no selection, the fields are emptied and
    ''' focus returns to the fund combo.
    ''' </summary>
    Private Sub cmdUndoAELetters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndoAELetters.Click
        On Error GoTo ErrLabel

        If cboAELetterPension.SelectedIndex > 0 Then
            PopulateDefaultCompanyAELetter(gobjGlobalData.CurrentCompany.PKCompany)
        Else
            ClearCompanyAELetters()
            cboAELetterPension.Focus()
        End If

        ' The reload fires change handlers that set DirtyAELetter, so the flag is cleared only
        ' after the reload has finished.
        Me.DirtyAELetter = False

        EnableAELetterControls(qgFormStateEnum.qgFormStateDefault)
        Me.Dirty = True

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdUndoAELetters_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Reloads the stored letter only when the combo has more than one entry, something is selected
    ''' and its ID is above 0. In every other case, and when the lookup fails or returns nothing,
    ''' the fields stay as they are. The fields' enabled state is never changed here.
    ''' </summary>
    Private Sub PopulateDefaultCompanyAELetter(ByVal lngPKCompany As Long)
        Dim objDataItem As DataItem

        On Error GoTo ErrLabel

        Dim lngPKPensionSchemeType As Long

        If cboAELetterPension.Items.Count > 1 Then
            If cboAELetterPension.SelectedIndex >= 0 Then
                objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                lngPKPensionSchemeType = CLng(objDataItem.ID)

                If lngPKPensionSchemeType > 0 Then
                    If gobjVELRERIX.TorteTecSelectCompanyAELetterRecord(CInt(lngPKCompany), CInt(lngPKPensionSchemeType), mcolCompanyAELetterss) Then
                        If mcolCompanyAELetterss.Count > 0 Then
                            mobjCompanyAELetters = mcolCompanyAELetterss.Item(1)
                            PopulateCompanyAELetters(mobjCompanyAELetters)
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.PopulateDefaultCompanyAELetter"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Enables or disables the eight letter-detail controls together. The fund combo and the email
    ''' radios are left alone, so a fund can still be chosen while the details are disabled.
    ''' </summary>
    Private Sub CompanyAELettersEnabling(ByVal vblnEnable As Boolean)

        On Error GoTo ErrLabel

        Me.cboGeneralAEQueries.Enabled = vblnEnable
        Me.cboSignatoryAELetters.Enabled = vblnEnable
        Me.cboEmpOptOut.Enabled = vblnEnable
        Me.cboEmpOptIn.Enabled = vblnEnable
        chkApplyDCPhasing.Enabled = vblnEnable
        txtHowToOptInNewEmp.Enabled = vblnEnable
        txtHowToOptOut.Enabled = vblnEnable
        Me.chkEmpRejoinOnceIn12months.Enabled = vblnEnable

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.DisableCompanyAELetters"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' An index of -1 means no selection, which ValidateAELetters rejects, so a cleared letter
    ''' cannot be staged until every combo is chosen again. The email radios are not reset here.
    ''' </summary>
    Private Sub ClearCompanyAELetters()

        On Error GoTo ErrLabel

        Me.cboGeneralAEQueries.SelectedIndex = -1
        Me.cboSignatoryAELetters.SelectedIndex = -1
        Me.cboEmpOptOut.SelectedIndex = -1
        Me.cboEmpOptIn.SelectedIndex = -1
        chkApplyDCPhasing.Checked = False
        txtHowToOptInNewEmp.Text = ""
        txtHowToOptOut.Text = ""
        Me.chkEmpRejoinOnceIn12months.Checked = False

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.ClearCompanyAELetters"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' At the top of a user event nothing can catch a re-raised error, so the error is shown to the
    ''' user instead.
    ''' </summary>
    Private Sub cmdSaveAELetters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAELetters.Click
        On Error GoTo ErrLabel

        SaveAELetters()

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdSaveAEO_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub


    ''' <summary>
    ''' Stages the current letter fields as one record per fund. ModificationModeAELetter picks the
    ''' key: insert mode writes -1, which UpdateCompanyAELetters treats as a new row, and edit mode
    ''' copies the key of the loaded mobjCompanyAELetters.
    ''' </summary>
    Private Function SaveAELetters() As Boolean
        Dim objCompanyLetters As clsCompanyAELetters
        Dim objDataItem As DataItem

        On Error GoTo ErrLabel

        If ValidateAELetters() Then
            ' Letters staged for other funds are kept; a fund that is saved again reuses its staged
            ' record. Nothing is written here; UpdateCompanyAELetters persists it later, which is
            ' why Dirty is set on the form below.
            If mcolSavedCompanyAELetterss Is Nothing Then mcolSavedCompanyAELetterss = New clsCompanyAELetterss
            If ModificationModeAELetter = qgModificationModeEnum.qgModificationModeInsert Then

                If cboAELetterPension.SelectedIndex >= 0 Then

                    objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                    ' Saving the same fund twice returns the record staged before. For example,
                    ' saving fund 7, editing it and saving again leaves one staged record for fund
                    ' 7 holding the second values.
                    objCompanyLetters = GetStagedAELetter(CLng(objDataItem.ID))
                    With objCompanyLetters
                        .PKCompanyAELetters = -1
                        .FKCompany = mobjCompany.PKCompany
                        objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                        .FKPensionFund = CLng(objDataItem.ID)

                        objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                        .FKPensionFund = CLng(objDataItem.ID)

                        ' ValidateAELetters has already rejected a SelectedIndex of -1 for each of
                        ' these combos, so every Items lookup here uses a real entry.
                        objDataItem = cboGeneralAEQueries.Items(cboGeneralAEQueries.SelectedIndex)
                        .FKGeneralAEQueries = CLng(objDataItem.ID)

                        objDataItem = cboSignatoryAELetters.Items(cboSignatoryAELetters.SelectedIndex)
                        .FKSignatoryAELetters = CLng(objDataItem.ID)

                        objDataItem = cboEmpOptOut.Items(cboEmpOptOut.SelectedIndex)
                        .FKEmpOptOut = CLng(objDataItem.ID)

                        objDataItem = cboEmpOptIn.Items(cboEmpOptIn.SelectedIndex)
                        .FKEmpOptIn = CLng(objDataItem.ID)

                        If chkApplyDCPhasing.CheckState = CheckState.Checked Then
                            .ApplyDCPhasing = True
                        Else
                            .ApplyDCPhasing = False
                        End If

                        If radEmailLettersToEmployees.Checked = True Then
                            .EmailLettersToEmployees = True
                        Else
                            .EmailLettersToEmployees = False
                        End If

                        If chkEmpRejoinOnceIn12months.CheckState = CheckState.Checked Then
                            .EmpRejoinOnceIn12months = True
                        Else
                            .EmpRejoinOnceIn12months = False
                        End If


                        ' Line breaks are stored as the literal text "<BR/>": "Call payroll" +
                        ' CRLF + "or email" becomes "Call payroll<BR/>or email". Only the full
                        ' Environment.NewLine sequence is replaced.
                        .HowToOptInNewEmp = Replace(Me.txtHowToOptInNewEmp.Text, Environment.NewLine, "<BR/>")
                        .HowToOptOut = Replace(Me.txtHowToOptOut.Text, Environment.NewLine, "<BR/>")

                    End With
                Else
                    DisplayValidationMessage("A Pension Fund must be selected")
                End If

            Else
                If cboAELetterPension.SelectedIndex >= 0 Then
                    objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                    objCompanyLetters = GetStagedAELetter(CLng(objDataItem.ID))
                    With objCompanyLetters
                        ' An edited letter keeps the database key of the record loaded for this
                        ' fund, so the later write updates that row.
                        .PKCompanyAELetters = mobjCompanyAELetters.PKCompanyAELetters
                        .FKCompany = mobjCompany.PKCompany

                        objDataItem = cboAELetterPension.Items(cboAELetterPension.SelectedIndex)
                        .FKPensionFund = CLng(objDataItem.ID)

                        objDataItem = cboGeneralAEQueries.Items(cboGeneralAEQueries.SelectedIndex)
                        .FKGeneralAEQueries = CLng(objDataItem.ID)

                        objDataItem = cboSignatoryAELetters.Items(cboSignatoryAELetters.SelectedIndex)
                        .FKSignatoryAELetters = CLng(objDataItem.ID)

                        objDataItem = cboEmpOptOut.Items(cboEmpOptOut.SelectedIndex)
                        .FKEmpOptOut = CLng(objDataItem.ID)

                        objDataItem = cboEmpOptIn.Items(cboEmpOptIn.SelectedIndex)
                        .FKEmpOptIn = CLng(objDataItem.ID)

                        If chkApplyDCPhasing.CheckState = CheckState.Checked Then
                            .ApplyDCPhasing = True
                        Else
                            .ApplyDCPhasing = False
                        End If

                        If chkEmpRejoinOnceIn12months.CheckState = CheckState.Checked Then
                            .EmpRejoinOnceIn12months = True
                        Else
                            .EmpRejoinOnceIn12months = False
                        End If

                        If radEmailLettersToEmployees.Checked = True Then
                            .EmailLettersToEmployees = True
                        Else
                            .EmailLettersToEmployees = False
                        End If

                        .HowToOptInNewEmp = Replace(Me.txtHowToOptInNewEmp.Text, Environment.NewLine, "<BR/>")

                        .HowToOptOut = Replace(Me.txtHowToOptOut.Text, Environment.NewLine, "<BR/>")
                    End With
                Else
                    DisplayValidationMessage("A Pension Fund must be selected")
                End If
            End If

            ' The letter is now staged rather than pending, so its edit flag is cleared.
            ' EnableControls moves the form into modification state, and the letter controls
            ' return to their default state.
            Me.DirtyAELetter = False
            Me.Dirty = True

            EnableControls(qgFormStateEnum.qgFormStateModification)


            EnableAELetterControls(qgFormStateEnum.qgFormStateDefault)

        End If

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SaveAELetters"
            DisplayErrorMessage(Err)
        End With
    End Function

    ''' <summary>
    ''' Searches the staged records one by one for the fund key and returns the first match. If
    ''' there is none, a new record is appended through Add and returned; the caller then sets its
    ''' FKPensionFund, so later searches find it. Assumes mcolSavedCompanyAELetterss already exists,
    ''' which SaveAELetters ensures.
    ''' </summary>
    Private Function GetStagedAELetter(ByVal lngPKPensionFund As Long) As clsCompanyAELetters
        Dim objStaged As clsCompanyAELetters
        For Each objStaged In mcolSavedCompanyAELetterss.CollectionObj
            If objStaged.FKPensionFund = lngPKPensionFund Then
                Return objStaged
            End If
        Next objStaged
        Return mcolSavedCompanyAELetterss.Add("")
    End Function
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, each showing the same message.
    ''' The fund combo rejects both 0 and -1 because entry 0 stands for no fund; the other combos
    ''' reject only -1. The text fields need at least one character, so spaces alone pass.
    ''' </summary>
    Private Function ValidateAELetters() As Boolean
        Dim blnOK As Boolean = True

        On Error GoTo ErrLabel

        If (cboAELetterPension.SelectedIndex = 0) Or (cboAELetterPension.SelectedIndex = -1) Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If

        If Me.cboGeneralAEQueries.SelectedIndex = -1 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If

        If Me.cboSignatoryAELetters.SelectedIndex = -1 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If

        If Me.cboEmpOptOut.SelectedIndex = -1 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If

        If Me.cboEmpOptIn.SelectedIndex = -1 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If

        If Me.txtHowToOptInNewEmp.Text.Length = 0 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If
        If Me.txtHowToOptOut.Text.Length = 0 Then
            DisplayValidationMessage("You must enter a value in all fields")
            Return False
        End If


        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.ValidateAELetters"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes each staged record in turn. Records keyed -1 are inserted, and the rest are updated.
    ''' The loop stops at the first failed write, and records written before it are not undone here.
    ''' With nothing staged, the result is True.
    ''' </summary>
    Private Function UpdateCompanyAELetters(ByVal vlngFKCompany As Integer) As Boolean
        Dim blnOK As Boolean = True
        Dim objCompanyAELetterss As clsCompanyAELetters

        On Error GoTo ErrLabel

        If Not (mcolSavedCompanyAELetterss Is Nothing) Then
            For Each objCompanyAELetterss In mcolSavedCompanyAELetterss.CollectionObj
                With objCompanyAELetterss
                    If blnOK Then
                        If .PKCompanyAELetters = -1 Then
                            'Insert this AE Letters

                            .FKCompany = vlngFKCompany

                            blnOK = gobjVELRERIX.TorteTecInsertEntity("CompanyAELetters", objCompanyAELetterss, -1)
                        Else
                            'Update this AE Letters
                            blnOK = gobjVELRERIX.TorteTecUpdateEntity("CompanyAELetters", objCompanyAELetterss)

                        End If
                    Else
                        blnOK = False
                    End If
                End With
                If blnOK = False Then
                    Exit For
                End If
            Next objCompanyAELetterss
            ' Staged letters are kept across fund changes, so once written they are let go, or a
            ' later save would insert them again.
            If blnOK Then mcolSavedCompanyAELetterss = Nothing
        End If

        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.UpdateCompanyAELetters"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub cmdAddContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddContacts.Click
        On Error GoTo ErrLabel

        ' After the modal contact dialog closes, all four contact combos are refilled for this
        ' company, so any contact just added can be picked.
        Dim frmAEC As New frmAEContact

        With frmAEC
            .ShowDialog()
        End With
        Me.PopulateAEContacts(mobjCompany.PKCompany, cboGeneralAEQueries)
        Me.PopulateAEContacts(mobjCompany.PKCompany, cboSignatoryAELetters)

        Me.PopulateAEContacts(mobjCompany.PKCompany, Me.cboEmpOptOut)
        Me.PopulateAEContacts(mobjCompany.PKCompany, Me.cboEmpOptIn)

        ' Refilling the combos can change their selections, so the loaded letter, if any, is
        ' applied to them again.
        If Not (mobjCompanyAELetters Is Nothing) Then
            PopulateCompanyAELetters(mobjCompanyAELetters)
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdAddContacts_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' With no Populated check, any selection change here marks the form dirty, including one made
    ''' while loading.
    ''' </summary>
    Private Sub cboAEGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub


    Private Sub cboPaymentSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' The EJ monthly and weekly combos follow the same Click and SelectedIndexChanged pairing,
    ''' each with its own EJ section flag.
    ''' </summary>
    Private Sub cboEJMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJMonthly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyMonthlyEJPostponement = True
        End If
    End Sub
    Private Sub cboEJMonthly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJMonthly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyMonthlyEJPostponement = True
        End If
    End Sub
    Private Sub cboEJWeekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJWeekly.Click
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyWeeklyEJPostponement = True
        End If
    End Sub

    Private Sub cboEJWeekly_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEJWeekly.SelectedIndexChanged
        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyWeeklyEJPostponement = True
        End If
    End Sub

    ''' <summary>
    ''' Each typed character goes through ValidDigit, and its result replaces the character. If the
    ''' result equals Keys.None (0), the key is marked handled so the text box drops it.
    ''' </summary>
    Private Sub txtEmployerRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim intKey As Short

        intKey = Asc(e.KeyChar)
        intKey = ValidDigit(intKey, False, False)
        e.KeyChar = Chr(intKey)
        If intKey = System.Windows.Forms.Keys.None Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Any text change marks the form dirty, with no Populated check.
    ''' </summary>
    Private Sub txtEmployerRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Uses the same pattern as the date field above: it can only add a cancel, and its rule is
    ''' found by the control's name.
    ''' </summary>
    Private Sub txtEmployerRef_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = e.Cancel
        If Not ValidateControl("txtEmployerRef") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Choosing where letters are emailed counts as a letter edit. SaveAELetters reads only
    ''' radEmailLettersToEmployees, so EmailLettersToEmployees is False whenever that radio is
    ''' cleared.
    ''' </summary>
    Private Sub radEmailLettersToCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailLettersToCompany.CheckedChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    Private Sub radEmailLettersToEmployees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailLettersToEmployees.CheckedChanged
        If Me.Populated Then
            Me.DirtyAELetter = True
        End If
    End Sub

    ''' <summary>
    ''' The three effective-date radios each set only the form-wide Dirty flag, under the usual
    ''' Populated guard.
    ''' </summary>
    Private Sub radEffectiveDateStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEffectiveDateStartDate.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub radEffectiveDateDayBefore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEffectiveDateDayBefore.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub radEffectiveDateStartOfPayPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEffectiveDateStartOfPayPeriod.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub
    Private Sub chkSuppressEOYDeclarations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Keeps trivial commutation additions in line with the company's SchemeType. When SchemeType
    ''' equals 2, existing additions are displayed and missing ones are created. For any other
    ''' value, existing additions are hidden, and nothing is done when there are none. The result is
    ''' True on every path that returns; errors are re-raised instead.
    ''' </summary>
    Private Function SaveTrivialCommutationAdditions(ByVal vobjCompany As VELRERIX.clsCompany) As Boolean
        Dim blnOK As Boolean = True

        On Error GoTo ErrLabel

        With vobjCompany
            If .SchemeType = 2 Then
                If TrivialCommutationAdditionsExist(CInt(.PKCompany)) Then
                    Call DisplayTrivialCommutationAdditions(CInt(.PKCompany))
                Else
                    Call CreateTrivialCommutationAdditions(CInt(.PKCompany))
                End If
            Else
                If TrivialCommutationAdditionsExist(CInt(.PKCompany)) Then
                    Call HideTrivialCommutationAdditions(CInt(.PKCompany))
                Else

                End If
            End If
        End With

        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SaveTrivialCommutationAdditions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
