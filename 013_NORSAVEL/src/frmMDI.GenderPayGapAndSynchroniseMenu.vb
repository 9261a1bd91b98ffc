' Handles menu clicks on the main MDI form for portal record transfer, synchronisation, uplift
' percentages, portal locks, report 221 and the gender pay gap, mostly by creating a dialog,
' showing it modally and disposing it once it closes. The gender pay gap path runs in a fixed
' order: a check for an ordinary-pay addition that may offer to open additions and deductions,
' then an hours update form only when the frequency lookup returns entries, then the results form.
' Click handlers report exceptions through the shared message object, while the gender pay gap
' helpers rethrow so that the calling handler reports them. Company and configuration values are
' read from the shared global data object at the moment each click runs.
#Region " Imports "

Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Resources
Imports System.Diagnostics
Imports System.Threading
Imports BRASAVEL

#End Region

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region " Enumerations "
    ''' <summary>
    ''' Enumeration to store the presentation layer form's current operational posture.
    ''' </summary>
    Private Enum qgFormStateEnum As Integer
        qgFormStateDefault = 0                                               ' Default state
        qgFormStateModification = 1                                          ' Additions or Amendments
    End Enum        ' qgFormState

#End Region         ' Enumerations

#Region " Miscellaneous Menu Event procedures "

    ''' <summary>
    ''' Any exception raised while opening the portal sync company form is shown to the user instead
    ''' of escaping the event handler.
    ''' </summary>
    Private Sub frmUploadPortalRecordsPendingSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmUploadPortalRecordsPendingSync.Click
        Try
            OpenPortalSyncCompanyForm()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub UpliftMinimumPercentagesForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpliftPercentagesForToolStripMenuItem.Click
        ' The form is built with the current company's key before the Try, so only errors raised
        ' while the dialog is shown or disposed reach the handler below.
        Dim objAEPercentagesForm As New NORMEVEX.frmAEUpliftPercentages(gobjGlobalData.CurrentCompany.PKCompany)
        Try
            With objAEPercentagesForm
                ' ShowDialog blocks until the form closes, and a form shown modally is not
                ' disposed on close, so Dispose is called explicitly afterwards.
                .ShowDialog()
                .Dispose()
            End With
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try
    End Sub

    Private Sub RetrieveResponsesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetrieveResponsesToolStripMenuItem.Click
        Dim objGlobalRetrieveResponsesForm As New frmNESTGlobalRetrieveResponses()
        Try
            With objGlobalRetrieveResponsesForm
                .ShowDialog()
                .Dispose()
            End With
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try
    End Sub

    Private Sub GenderPayGapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenderPayGapToolStripMenuItem.Click
        Try
            CreateGenderPayGapFile()
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try
    End Sub

    ''' <summary>
    ''' Runs its three steps in order, and the results form is shown whatever the outcome of the
    ''' first two, so declining the additions prompt or having no frequencies to fix still leads to
    ''' the results.
    ''' </summary>
    Private Sub CreateGenderPayGapFile()
        Dim blnSuccess As Boolean
        Dim objclsAdditionDeduction As New BRASAVEL.clsAdditionDeduction()
        Dim objLUFrequency As New BRASAVEL.clsLUPayFrequency()
        Dim lstPayFrequency As New List(Of GalneRen.Payroll.Enums.PayFrequency)()

        Try
            ' A False result leads to the question about setting up the ordinary pay type, after
            ' which the method carries on whatever the user answers.
            blnSuccess = objclsAdditionDeduction.GetAdditionByPaymentTypeAndCompany(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Payroll.Enums.PaymentType.Ordinary)
            If blnSuccess <> True Then
                ShowOrdinaryPayMessageBox()
            End If

            ' The lookup fills the passed list; for example one returned frequency gives a count
            ' of 1 and opens the hours form with that list, while an empty list or a False return
            ' skips the form.
            blnSuccess = objLUFrequency.GetListofLUPayFrequencyWithSalaryAndNoHoursForCompany(gobjGlobalData.CurrentCompany.PKCompany, lstPayFrequency)
            If blnSuccess Then
                If lstPayFrequency.Count > 0 Then
                    ShowUpdateEmployeeHoursForm(lstPayFrequency)
                End If
            End If

            ShowGenderPayGapResults()
        Catch exthrown As Exception
            ' Rethrown unchanged so that the menu handler's catch reports it.
            Throw
        End Try

    End Sub

    Private Sub ShowGenderPayGapResults()
        Dim objfrmGenderPayGapResults As frmGenderPayGapResults = New frmGenderPayGapResults()

        Try
            With objfrmGenderPayGapResults
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The company key and frequency list are set as properties before ShowDialog, so both are in
    ''' place while the modal form runs.
    ''' </summary>
    Private Sub ShowUpdateEmployeeHoursForm(ByVal lstPayFrequency As List(Of GalneRen.Payroll.Enums.PayFrequency))
        Dim objEmployeeHoursForm As New frmUpdateEmployeeHours()

        Try
            With objEmployeeHoursForm
                .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .lstLUPayFrequency = lstPayFrequency
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Asks a yes/no question through the shared question form, and only a True blnResult opens the
    ''' additions and deductions setup.
    ''' </summary>
    Private Sub ShowOrdinaryPayMessageBox()
        Dim frmAdditionDeductions As frmAdditionsDeductions
        Dim objfrmDisplayQuestion As NORMEVEX.frmDisplayQuestion = New NORMEVEX.frmDisplayQuestion()

        Try
            With objfrmDisplayQuestion
                .strFormTitle = "Ordinary Pay Payment Type for Additions has not been set up."
                .strMessage = "Employees who do not have a salary need ordinary and bonus payment type set up in additions to calculate average pay." + vbCrLf + vbCrLf + "Do you want to set this up now?"
                .strHyperlink = ""
                .ShowDialog()
                If .blnResult = True Then
                    ' Runs while the question form is still open in this method, so the setup
                    ' screen completes before control returns to CreateGenderPayGapFile and its
                    ' frequency check.
                    mnuCompanyAdditionsandDeductions()
                End If
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region ' Miscellaneous Menu Event Procedures


    Private Sub _mnuFBI_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuFBI_6.Click

    End Sub

    Private Sub DownloadNewRecordsFromPortalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadNewRecordsFromPortalToolStripMenuItem.Click
        Dim objDownloadRecordsForm As New frmPortalDownloadNewRecords

        Try
            ' The download dialog opens only when the configuration's feature set is Portal, and
            ' any other feature set makes the click do nothing and show no message.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Portal Then
                With objDownloadRecordsForm
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try


    End Sub

    Private Sub ProcessUpdatesFromPortalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessUpdatesFromPortalToolStripMenuItem.Click
        Dim objProcessUpdatesForm As New frmProcessUpdatesFromPortal

        Try

            ' Uses the same Portal feature-set check as the download handler, so outside that
            ' feature set the click has no effect.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Portal Then
                With objProcessUpdatesForm
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        Catch exThrown As Exception
            gobjMessage.DisplayExceptionError(exThrown)
        End Try


    End Sub

    Private Sub mnuSynchroniseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenSynchroniseAllForm()
    End Sub

#Region " Synchronisation Menu Event Procedures "

    ''' <summary>
    ''' Public, so it can be called from outside this form as well as by the menu handler, and it
    ''' has no Try, so exceptions go to the caller.
    ''' </summary>
    Public Sub OpenSynchroniseAllForm()

        Dim objForm As New frmPortalSychroniseAll

        With objForm
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Like the other synchronisation handlers, it shows its form modally and disposes it after
    ''' closing, and it does not catch exceptions itself.
    ''' </summary>
    Private Sub mnuPayPeriodSynchronisePayslips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPayPeriodSynchronisePayslips.Click
        Dim objForm As New frmPayslipSynchronisation

        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub mnuPayPeriodSynchroniseP45s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPayPeriodSynchroniseP45s.Click
        Dim objForm As New frmP45Synchronisation

        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub mnuYearEndSynchroniseP60s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuYearEndSynchroniseP60s.Click
        Dim objForm As New frmP60Synchronisation

        With objForm
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub mnuSynchroniseCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSynchroniseCompany.Click

        ' Company synchronisation is offered only when the company's portal synchronisation
        ' setting is SyncWithPortal, and any other value shows a warning pointing to Company
        ' Maintenance.
        If gobjGlobalData.CurrentCompany.enmPortalSynchronisation = GalneRen.Portal.Enums.PortalSynchronisation.SyncWithPortal Then
            Dim objForm As New frmPortalSychroniseCompany

            With objForm
                .ShowDialog()
                .Dispose()
            End With
        Else
            MessageBox.Show("This company has not been configured to allow synchronisation with the portal. This can be enabled in Company Maintenance.", "Synchronisation not allowed for this company!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation, Windows.Forms.MessageBoxDefaultButton.Button1)
        End If

    End Sub

    ''' <summary>
    ''' This is the handler wired to the Synchronise All menu item, and it shares the form-opening
    ''' routine with the public method.
    ''' </summary>
    Private Sub mnuSynchroniseAll_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSynchroniseAll.Click
        OpenSynchroniseAllForm()
    End Sub

#End Region

    Private Sub ClearPortalLockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearPortalLockToolStripMenuItem.Click
        Dim intResult As Integer
        ' The Yes/No confirmation defaults to Yes, and its result is held as an Integer and
        ' compared with DialogResult.Yes through that enum's integer value.
        intResult = MessageBox.Show("This action will clear locks on any current portal operations that are in process. It should only be used if no other user is currently synchronising with the portal." + System.Environment.NewLine + System.Environment.NewLine + "Are you sure that you want to continue?", "Clear portal locks", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If intResult = Windows.Forms.DialogResult.Yes Then
            ClearPortalTransactionLock()
        End If
    End Sub

    ''' <summary>
    ''' Releases the lock by marking the latest portal transaction as failed when it is still
    ''' pending.
    ''' </summary>
    Private Sub ClearPortalTransactionLock()
        Dim objclsPortalTransaction As New BRASAVEL.clsPortalTransaction
        Dim lstMessages As New List(Of GalneRen.Generic.clsMessage)
        Dim blnSuccess As Boolean

        Try
            ' On a False return only the first entry in lstMessages is shown as a warning, and a
            ' False return with an empty list gives the user no feedback.
            blnSuccess = objclsPortalTransaction.SetLatestPortalTransactionToFailedIfPending(lstMessages)

            If blnSuccess Then
                DisplayInformationMessage("Portal Transaction Lock Cleared.")
            Else
                If lstMessages.Count > 0 Then
                    DisplayWarningMessage(lstMessages.Item(0).MessageDescription.ToString)
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub AEUpliftExceptionReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AEUpliftExceptionReportToolStripMenuItem.Click
        Dim DSReports As New DataSet

        Try
            ' Runs report 221 with an empty data set, and the third argument is False here and
            ' True in the global reports handler below, which is the only difference between the
            ' two calls.
            modReports.RunReportDll(221, DSReports, False, Nothing)
        Catch ex As Exception
            ' Errors go through MsgBox with a handler name prefixed to the exception text, instead
            ' of through the shared message object used elsewhere in this form.
            MsgBox("UpliftPercentagesForToolStripMenuItem_Click " & ex.Message)
        End Try
    End Sub

    Private Sub mnuGlobaReportsUpliftAEPercentages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlobaReportsUpliftAEPercentages.Click
        Dim DSReports As New DataSet

        Try
            ' Same report call as the exception report handler but with True as the third
            ' argument.
            modReports.RunReportDll(221, DSReports, True, Nothing)
        Catch ex As Exception
            MsgBox("mnuGlobaReportsUpliftAEPercentages_Click " & ex.Message)
        End Try
    End Sub

End Class
