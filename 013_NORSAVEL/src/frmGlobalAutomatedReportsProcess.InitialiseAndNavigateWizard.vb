' Runs a two-step wizard form for processing automated payroll reports. The first panel gathers
' the section, companies, pay frequency and the start and end pay periods, and the second lists
' matching reports in dgvAutomatedReports. Loading calls Initialise, which styles the form, then
' calls PopulateForm to show step one and fill the lists, then calls SetDefaultValues.
' NavigateWizard swaps the step panels and, when moving forward, fills the grid through
' PopulateDGV from the current control values. The shared mobjSelection, exposed as
' SelectionActivity, decides whether pay frequency and start period come from a saved activity or
' from the radio buttons and default periods.
Imports NORSAVEL.clsMisc
Imports BRASAVEL
Imports NORMEVEX
Imports GalneRen.Payroll.clsSelection
Imports GalneRen.Payroll
Imports System.IO
Imports NORSAVEL.Enums
Partial Friend Class frmGlobalAutomatedReportsProcess
    Inherits System.Windows.Forms.Form

    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnProcessReports As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    ''' <summary>
    ''' NavigateWizard moves this button 164 pixels right on entering step two and back on leaving
    ''' it. Forward moves happen only from step one and back moves only from step two, so the shifts
    ''' alternate and the button returns to its starting place.
    ''' </summary>
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents lblNotificationDescription As Label

#Region " Methods "

    ''' <summary>
    ''' Wraps mobjSelection. When it is not Nothing, PopulatePayPeriodsByFrequency takes the
    ''' frequency and start period from it and SetDefaultValues skips the default start period, so
    ''' it must be set before the form loads to affect the first fill.
    ''' </summary>
    Public Property SelectionActivity() As GalneRen.Payroll.clsSelectionActivity
        Get
            SelectionActivity = mobjSelection
        End Get


        Set(ByVal Value As GalneRen.Payroll.clsSelectionActivity)
            mobjSelection = Value
        End Set

    End Property

    ''' <summary>
    ''' Returns False only if a step outside PopulateForm and SetDefaultValues throws. Those two
    ''' catch and show their own errors, so their failures still leave the result True.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim lngNumberOfReports As Long
        Dim lblnAddNewRecord As Boolean
        Dim lintSection As Integer
        Dim lintCompany As Integer
        Initialise = True
        Dim mobjDesign As New NORMEVEX.Design.clsDesign
        Dim mobjDirtyHandler As New clsDirtyHandler(pnlFooter) 'This wiil track if a change has occured on the screen
        Try
            'To Design the Form according to the TALMEVIK Standards.
            mobjDesign.SetFormDesign(Me)
            mobjDesign.AdjustDataGridViewToNoSelection(dgvAutomatedReports)

            DisplayFormIcon(Me)
            ' SetDefaultValues runs after this fill, so cboStart already holds its periods when
            ' the default start period is picked.
            PopulateForm()

            mblnPopulated = True
            SetDefaultValues()
        Catch lobjException As Exception
            Initialise = False
            gobjMessage.DisplayExceptionError(lobjException)
        End Try
    End Function

    Private Function PopulateForm() As Boolean
        Dim lobjComboBox As New clsComboBox
        Dim lobjListBox As New clsListBox
        Try

            AdjustFormControls(Me)
            ' Shows step one and hides Back before the lists are filled.
            NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Initialise)

            lobjComboBox.cboControl = cboSection
            ' Sections are filled and set to the current company's section first, because the
            ' company list below is filtered by cboSection.SelectedValue.
            lobjComboBox.PopulateSections(lobjComboBox)
            cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection

            lobjListBox.lstControl = lstCompanies
            lobjListBox.PopulateCompaniesByUserAndSection(lobjListBox, cboSection.SelectedValue, gobjGlobalData.CurrentUser.PKUser)

            ' Clearing first leaves only the current company selected, even if filling the list
            ' left another selection behind.
            lstCompanies.ClearSelected()
            lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany

            pnlNotification.Visible = False
            PopulatePayPeriodsByFrequency()
            If gobjGlobalData.Specialist = True Then
                ' Only specialist users can select several companies; PopulateDGV joins every
                ' selected one into the report query.
                lstCompanies.SelectionMode = SelectionMode.MultiExtended
            End If

        Catch lobjException As Exception
            PopulateForm = False
            gobjMessage.DisplayExceptionError(lobjException)
        End Try
    End Function

    Private Function SetDefaultValues() As Boolean
        Dim lobjComboBox As New clsComboBox
        Dim lobjSelection As New clsSelection

        SetDefaultValues = True

        Try
            'Just to star on teh first pa period instead of 0
            lobjSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

            ' With no saved activity, cboStart gets the company's popular pay period;
            ' lobjSelection carries only the company key here, not a pay frequency.
            If SelectionActivity Is Nothing Then
                lobjComboBox.cboControl = cboStart
                lobjComboBox.SetPopularPayPeriod(lobjComboBox, lobjSelection)
            End If

        Catch lobjException As Exception
            SetDefaultValues = False
            gobjMessage.DisplayExceptionError(lobjException)
        End Try
    End Function

    Private Function PopulatePayPeriodsByFrequency() As Boolean
        Dim lobjComboBox As New clsComboBox
        Dim lobjPayFrequency As New clsPayFrequency
        Dim lobjSelection As New clsSelection
        Dim lintPayPeriodOffset As Integer
        Dim lenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Try

            lobjPayFrequency.radWeekly = radWeekly
            lobjPayFrequency.radMonthly = radMonthly
            lobjPayFrequency.rad2Weekly = radTwoWeekly
            lobjPayFrequency.rad4Weekly = radFourWeekly
            lobjPayFrequency.radQuarterly = radQuarterly
            lobjPayFrequency.radHalfYearly = radHalfYearly
            lobjPayFrequency.radAnnually = radAnnually

            ' A saved activity's frequency wins over the radio buttons, so clicking a radio still
            ' repopulates with the saved frequency.
            If SelectionActivity Is Nothing Then
                lobjPayFrequency.GetPayFrequencyEnumFromControls(lobjPayFrequency, lenmPayFrequency)
            Else
                lenmPayFrequency = SelectionActivity.enmPayFrequency
            End If

            lobjComboBox.cboControl = cboStart
            ' Both combos get the same list of periods for the chosen frequency.
            lobjComboBox.PopulatePayPeriods(lobjComboBox, lenmPayFrequency, Nothing)
            lobjComboBox.cboControl = cboEnd
            ' cboControl still points at cboEnd after this line, so the popular period set below
            ' goes into the end combo. The saved start period goes into the start combo; otherwise
            ' the start combo keeps its own default from SetDefaultValues.
            lobjComboBox.PopulatePayPeriods(lobjComboBox, lenmPayFrequency, Nothing)

            lobjSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

            lobjSelection.enmPayFrequency = lenmPayFrequency

            If SelectionActivity Is Nothing Then
                lobjComboBox.SetPopularPayPeriod(lobjComboBox, lobjSelection)
            Else
                lobjComboBox.cboControl = cboStart
                ' The cast needs SelectionActivity to be a clsSelection; otherwise the exception
                ' is caught and shown, and the method returns False. The period number is written
                ' to Text, not SelectedValue.
                lobjComboBox.cboControl.Text = CType(SelectionActivity, GalneRen.Payroll.clsSelection).intStartPayPeriod
            End If

            PopulatePayPeriodsByFrequency = True
        Catch lobjException As Exception
            PopulatePayPeriodsByFrequency = False
            gobjMessage.DisplayExceptionError(lobjException)
        End Try
    End Function

    Private Sub frmGlobalAutomatedReportsProcess_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

    ''' <summary>
    ''' qgWizardAction takes WizardNavigation values as an Integer. Only step one can go forward and
    ''' only step two can go back, so a Next from step two or a Back from step one changes nothing.
    ''' </summary>
    Private Function NavigateWizard(ByVal qgWizardAction As Integer) As Boolean
        Dim lblnCanContinue As Boolean = True
        Dim lobjDisplayQuestion As New NORMEVEX.frmDisplayQuestion

        Try
            'When it is in new record mode
            If qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Initialise Then

                pnlStep1.Visible = True
                pnlStep2.Visible = False
                pnlStep3.Visible = False

                btnBack.Visible = False
                'Try to close the first wizard and go ahead
            ElseIf qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Next Then

                If pnlStep1.Visible = True Then
                    ' lblnCanContinue is set True right after this call, so the move to step two
                    ' follows whenever the call returns without throwing. If it throws, the move
                    ' is skipped and the Catch shows the error.
                    CheckAndSetPasswordsForCompany()
                    lblnCanContinue = True

                    'If it is able to check and set password correctly and this form fit to go ahead
                    If lblnCanContinue = True Then
                        pnlStep1.Visible = False
                        pnlStep2.Visible = True
                        pnlStep3.Visible = False

                        btnBack.Visible = True
                        btnNext.Visible = False
                        ' The grid is built from the step one controls at the moment Next is
                        ' pressed. Going Back and changing them therefore takes effect on the next
                        ' forward move.
                        PopulateDGV()
                        btnBack.Left = btnBack.Left + 164
                        btnClose.Text = "Finish"
                    End If

                ElseIf pnlStep2.Visible = True Then

                End If
                'Trying to go backward
            ElseIf qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Back Then

                If pnlStep2.Visible = True Then
                    pnlStep1.Visible = True
                    pnlStep2.Visible = False
                    pnlStep3.Visible = False

                    btnBack.Visible = False
                    btnNext.Visible = True
                    btnClose.Text = "Close"
                    btnBack.Left = btnBack.Left - 164

                End If

            End If

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. That is True or False from
    ''' clsEmailMessage, or Nothing after an exception has been shown.
    ''' </summary>
    Private Function IsEmailMessageConfigured()
        Dim lobjEmailMessage As New clsEmailMessage
        Try
            If lobjEmailMessage.IsEmailMessageConfigured Then
                Return True
            Else
                Return False
            End If


        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Function


    ''' <summary>
    ''' Switching from one radio to another raises CheckedChanged on both buttons, so the period
    ''' lists are rebuilt twice for one click.
    ''' </summary>
    Private Sub radFrequencyChanged(sender As Object, e As EventArgs) Handles radWeekly.CheckedChanged, radQuarterly.CheckedChanged, radMonthly.CheckedChanged, radHalfYearly.CheckedChanged, radFourWeekly.CheckedChanged, radAnnually.CheckedChanged, radTwoWeekly.CheckedChanged
        PopulatePayPeriodsByFrequency()
    End Sub


    Private Function PopulateDGV() As Boolean
        Dim lobjDgv As New clsDataGridView

        Dim lenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim lobjSelectionAutomatedReport As New clsSelectionAutomatedReport
        Dim llngCustomReportPK As Int64
        Dim lblnStaffHistoryNeeded As Boolean
        Dim lstrCompanyPKs As String = ""
        Dim lintCount As Integer = 0
        Dim lobjPayFrequency As New clsPayFrequency
        Dim row As DataRowView

        Try
            ' radAllReports sets both flags. For example, radCheckingReports alone gives checking
            ' True and final False.
            If radCheckingReports.Checked = True Or radAllReports.Checked = True Then
                lobjSelectionAutomatedReport.blnCheckingReport = True
            Else
                lobjSelectionAutomatedReport.blnCheckingReport = False
            End If

            If radFinalisedReport.Checked = True Or radAllReports.Checked = True Then
                lobjSelectionAutomatedReport.blnFinalReport = True
            Else
                lobjSelectionAutomatedReport.blnFinalReport = False
            End If

            lobjPayFrequency.radWeekly = radWeekly
            lobjPayFrequency.radMonthly = radMonthly
            lobjPayFrequency.rad2Weekly = radTwoWeekly
            lobjPayFrequency.rad4Weekly = radFourWeekly
            lobjPayFrequency.radQuarterly = radQuarterly
            lobjPayFrequency.radHalfYearly = radHalfYearly
            lobjPayFrequency.radAnnually = radAnnually

            ' Frequency here always comes from the radio buttons, even when SelectionActivity
            ' holds a saved one.
            lobjPayFrequency.GetPayFrequencyEnumFromControls(lobjPayFrequency, lenmPayFrequency)
            lobjSelectionAutomatedReport.enmPayFrequency = lenmPayFrequency

            lobjSelectionAutomatedReport.lngFKSection = cboSection.SelectedValue


            ' Each selected item is expected to be a DataRowView whose first column is the company
            ' key. A comma is added only before the second and later keys, so selecting keys 12
            ' and 40 gives "12,40".
            For Each row In lstCompanies.SelectedItems
                If lintCount > 0 Then
                    lobjSelectionAutomatedReport.strCompanyPKs = lobjSelectionAutomatedReport.strCompanyPKs & ","
                End If
                lobjSelectionAutomatedReport.strCompanyPKs = lobjSelectionAutomatedReport.strCompanyPKs & row.Item(0)
                lintCount = lintCount + 1
            Next

            lobjDgv.dgvControl = dgvAutomatedReports
            lobjDgv.PopulateCompanyAutomatedReport(lobjDgv, lobjSelectionAutomatedReport)
            lobjDgv.ResizeDatagridHeight(lobjDgv)

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try
    End Function

    ''' <summary>
    ''' Shows only the first BLL message on the row, and an empty list gives the generic "Report
    ''' Failed" text. A Nothing list is not checked and would throw on Count.
    ''' </summary>
    Private Sub UpdateErrors(ByVal dgvR As DataGridViewRow, ByVal lsBLLError As List(Of clsBLLMessage))
        If lsBLLError.Count > 0 Then
            UpdateDGVRStatus(dgvR, lsBLLError(0).MessageDescription)
        Else
            UpdateDGVRStatus(dgvR, "Report Failed")
        End If
    End Sub

#End Region

End Class
