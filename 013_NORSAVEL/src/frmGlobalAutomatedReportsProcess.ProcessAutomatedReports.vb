Imports System.Windows.Forms
Imports NORMEVEX.Email
Imports NORMEVEX
Imports System.ComponentModel
Imports BRASAVEL
Imports DORVAVO
Imports DORVAVO.Datasets.Standard
Imports GalneRen.Payroll
Imports GalneRen.Reports
Imports System.IO

Partial Friend Class frmGlobalAutomatedReportsProcess
    Inherits Form

#Region " AUTOMATED REPORTS PROCESSING "

    Private Function ProcessAutomatedReports()
        Dim blnSuccess As Boolean = True
        Dim dgvR As DataGridViewRow
        Dim intLastCompany As Integer = 0
        Dim intProcessedRowCount As Integer = 0
        Dim strFileName As String = ""
        Dim intGenericCount As Integer = 0
        Dim intReportNumberWithPayslip As Integer
        Dim strProtectedAttachmentLocation As String
        Dim lngenmEmailDeliveryMethod As BRASAVEL.clsEnum.enmEmailDeliveryMethod
        Dim clsReportLocal As New clsReport
        Dim clsEmail As New clsEmail
        Dim lstMessages As New List(Of clsBLLMessage)
        Dim clsMessage As New clsBLLMessage
        Dim clsCompany As New clsCompany
        Dim dstCompany As New dstCompany.tblCompanyDataTable
        Dim clsPortalReport As New GalneRen.Reports.clsPortalReport
        Dim clsSelection As New GalneRen.Payroll.clsSelectionEmailReport
        Dim strCoEmailSubject As String
        Dim strCoEmailBody As String
        Dim strSubject As String = ""

        Dim intReportEngine As Integer = 0
        Try
            ' The queue starts empty on each run, so no attachments carry over from an earlier
            ' run.
            mlsCompanyAttachmentLocations = New List(Of String)

            For Each dgvR In dgvAutomatedReports.Rows

                ' This fills intGenericCount with the report number to run. It is the row's own
                ' number unless the row is report 15.
                GetPayslipType(dgvR.Cells("lngReportNumber").Value, dgvR.Cells("lngFKCompany").Value, dgvR.Cells("lngEnumAction").Value, intGenericCount)

                ' The first row seeds the company, so the first Email row is not taken as a change
                ' from company 0.
                If intLastCompany = 0 Then intLastCompany = dgvR.Cells("lngFKCompany").Value

                ' A Payslip row whose resolved report number is above 175 is forced onto engine 1,
                ' ignoring the row's configured engine. For example, an emailed or exported report
                ' 15 resolves to 195 and gets engine 1.
                If dgvR.Cells("strReportName").Value = "Payslip" And intGenericCount > 175 Then
                    intReportEngine = 1
                Else
                    intReportEngine = dgvR.Cells("lngEnumReportEngine").Value
                End If

                If dgvR.Cells("lngEnumAction").Value = GalneRen.Reports.Enums.ReportAction.Email Then

                    'find out how the company wants the emails to be sent.
                    clsCompany.GetCompanyEmailDeliveryMethod(dgvR.Cells("lngFKCompany").Value, lngenmEmailDeliveryMethod)

                    ' This must run before the current row's report is attached. It sends the
                    ' attachments queued for the previous company first, so two companies' reports
                    ' never share one email.
                    CheckForCompanyChange(intLastCompany, dgvR, lstMessages)

                    ' A value of 0 means the company has no delivery method. The row is then
                    ' neither attached nor sent, but it is still counted.
                    If lngenmEmailDeliveryMethod = 0 Then

                        UpdateDGVRStatus(dgvR, "No delivery method configured")

                        blnSuccess = False
                    Else
                        If dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Company Then

                            ' attempt to run the company report once (email it later)
                            If AttachCompanyReport(intLastCompany, dgvR, mlsCompanyAttachmentLocations, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                ' report successfully run and attachment has been added
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                        ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.All Then

                            ' attempt to run the company report once (email it later)
                            If AttachCompanyReport(intLastCompany, dgvR, mlsCompanyAttachmentLocations, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                ' report successfully run and attachment has been added
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                            If SendEmployeeReport(intLastCompany, dgvR, strCoEmailBody, lstMessages, False) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                ' report successfully run and attachment has been added
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                        ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Employee Then

                            If SendEmployeeReport(intLastCompany, dgvR, strCoEmailBody, lstMessages, False) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If
                        End If
                    End If

                    ' The company is recorded after processing so the next row's change check
                    ' compares against it.
                    intProcessedRowCount += 1
                    intLastCompany = dgvR.Cells("lngFKCompany").Value

                    ' Queued company attachments are flushed only when the running counter
                    ' equals the grid's row count. Print, Export and Portal rows also add to
                    ' that counter.
                    If intProcessedRowCount = (dgvAutomatedReports.Rows.Count) And mlsCompanyAttachmentLocations.Count > 0 Then
                        If EmailCompanyReports(dgvR, intLastCompany, lstMessages) = False Then
                            UpdateDGVRStatus(dgvR, lstMessages(lstMessages.Count - 1).MessageDescription)
                            blnSuccess = False
                        End If
                    End If

                ElseIf dgvR.Cells("lngEnumAction").Value = GalneRen.Reports.Enums.ReportAction.Print Then
                    intProcessedRowCount += 1
                    Try
                        UpdateDGVRStatus(dgvR, "Printing Report")


                        ' Attachments queued by earlier Email rows are sent before printing, to
                        ' the company they were queued for. If sending fails, the list is kept and the same
                        ' files go out at the next flush.
                        If mlsCompanyAttachmentLocations.Count > 0 Then
                            If EmailCompanyReports(dgvR, intLastCompany, lstMessages) = False Then
                                UpdateDGVRStatus(dgvR, lstMessages(lstMessages.Count - 1).MessageDescription)
                            Else
                                mlsCompanyAttachmentLocations = New List(Of String)
                            End If
                        End If

                        ' run report
                        If ProcessReport(intGenericCount, False, False, dgvR.Cells("lngFKCompany").Value, 0, intReportEngine, "") Then
                            UpdateDGVRStatus(dgvR, "Successfully Printed")

                        Else
                            UpdateDGVRStatus(dgvR, "No Data Available")
                            blnSuccess = False

                        End If

                    Catch ex As Exception
                        gobjMessage.DisplayExceptionError(ex)
                    End Try

                ElseIf dgvR.Cells("lngEnumAction").Value = GalneRen.Reports.Enums.ReportAction.Export Then
                    ' Export empties the same list object in place. Print and Portal replace the
                    ' reference; both leave the queue empty.
                    intProcessedRowCount += 1

                    ' The row is counted before any work runs, whatever the outcome. Print rows
                    ' are counted the same way.
                    If mlsCompanyAttachmentLocations.Count > 0 Then
                        If EmailCompanyReports(dgvR, intLastCompany, lstMessages) = False Then
                            UpdateDGVRStatus(dgvR, lstMessages(lstMessages.Count - 1).MessageDescription)
                        Else
                            mlsCompanyAttachmentLocations.Clear()
                        End If
                    End If


                    If dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Company Then

                        UpdateDGVRStatus(dgvR, "Exporting Report")

                        ' save the report as a PDF and attach it
                        If ProcessReport(intGenericCount, False, True, dgvR.Cells("lngFKCompany").Value, 0, intReportEngine, "") Then
                            UpdateDGVRStatus(dgvR, "Successfully Exported")
                        Else
                            UpdateDGVRStatus(dgvR, "No Data Available")
                            blnSuccess = False
                        End If

                    ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.All Then
                        ' attempt to run company report (email it later)

                        If AttachCompanyReport(intLastCompany, dgvR, mlsCompanyAttachmentLocations, lstMessages) = False Then
                            UpdateErrors(dgvR, lstMessages)
                            blnSuccess = False
                        Else
                            ' report successfully run and attachment has been added
                            UpdateDGVRStatus(dgvR, "Successfully Exported")
                        End If

                        If SendEmployeeReport(intLastCompany, dgvR, strCoEmailBody, lstMessages, True) = False Then
                            UpdateErrors(dgvR, lstMessages)
                            blnSuccess = False
                        Else
                            ' report successfully run and attachment has been added
                            UpdateDGVRStatus(dgvR, "Successfully Exported")
                        End If

                        ' The company report was queued for this row's company, so the next flush goes there.
                        intLastCompany = dgvR.Cells("lngFKCompany").Value

                    ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Employee Then
                        If SendEmployeeReport(intLastCompany, dgvR, strCoEmailBody, lstMessages, True) = False Then
                            UpdateErrors(dgvR, lstMessages)
                            blnSuccess = False
                        Else
                            UpdateDGVRStatus(dgvR, "Successfully Exported")
                        End If
                    End If

                ElseIf dgvR.Cells("lngEnumAction").Value = GalneRen.Reports.Enums.ReportAction.Portal Then
                    intProcessedRowCount += 1
                    Try
                        ' Pending company attachments are flushed first, as in the Print and
                        ' Export branches.
                        If mlsCompanyAttachmentLocations.Count > 0 Then
                            If EmailCompanyReports(dgvR, intLastCompany, lstMessages) = False Then
                                UpdateDGVRStatus(dgvR, lstMessages(lstMessages.Count - 1).MessageDescription)
                            Else
                                mlsCompanyAttachmentLocations = New List(Of String)
                            End If
                        End If

                        ' save report
                        If dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Company Then

                            If PortalCompanyReport(intLastCompany, dgvR, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                ' report successfully run and attachment has been added
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                        ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.All Then
                            If PortalCompanyReport(intLastCompany, dgvR, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                ' report successfully run and attachment has been added
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                            If PortalEmployeeReport(intLastCompany, dgvR, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If

                        ElseIf dgvR.Cells("lngenmRecipient").Value = GalneRen.Reports.Enums.ReportType.Employee Then
                            If PortalEmployeeReport(intLastCompany, dgvR, lstMessages) = False Then
                                UpdateErrors(dgvR, lstMessages)
                                blnSuccess = False
                            Else
                                UpdateDGVRStatus(dgvR, "Successfully Sent")
                            End If
                        End If

                        ' Only Email, Portal and Export-to-All rows move the last-company marker.
                        ' Print and other Export rows leave it, so the next Email row is compared
                        ' with the company whose attachments are queued.
                        intLastCompany = dgvR.Cells("lngFKCompany").Value

                    Catch ex As Exception
                        gobjMessage.DisplayExceptionError(ex)
                    End Try
                End If
            Next

            ' lstMessages can hold messages from several rows. Only the latest entry is used for
            ' row status in the flush branches above.
            If blnSuccess = False Then
                'selects the footer panel from the form.
                'Create a new instance of the notification panel class within the vb file.
                Dim pnlNotificationInstance = New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkClose, pnlContainer)
                'adds a temp message to the message list. this is required as the clsNotificationPanel panel
                'uses this message list object to determine if it needs to show or not.
                lstMessages.Add(New clsBLLMessage("Temp Message", BRASAVEL.clsEnum.enmMessageType.Error))
                'displays the notification panel with a custom message.
                pnlNotificationInstance.Show("A failure occured, please review the results.", lstMessages)
                lnkNotificationDetails.Visible = True
            Else
                Dim pnlNotificationInstance = New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkClose, pnlContainer)
                pnlNotificationInstance.Show("All reports successfully completed.", lstMessages)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Function

    ''' <summary>
    ''' Sends every queued attachment in one email to the company's stored address. It returns False
    ''' when the subject or body is blank or the address is empty. If the company row cannot be
    ''' loaded, nothing is sent and False is returned. The queue is not emptied here; callers do
    ''' that.
    ''' </summary>
    Private Function EmailCompanyReports(ByVal vdgvR As DataGridViewRow, ByVal intFKCompany As Integer, ByRef rlsBLL As List(Of clsBLLMessage)) As Boolean
        Dim blnSuccess As Boolean = True
        Dim drCompany As dstCompany.tblCompanyRow
        Dim clsSelection As New GalneRen.Payroll.clsSelectionEmailReport
        Dim clsCompany As New clsCompany
        Dim dstCompany As New dstCompany.tblCompanyDataTable
        Dim strSubject As String = ""
        Dim clsEmail As New clsEmail
        Dim strMessage As String = ""
        Dim clsEmailMessage As New clsEmailMessage
        Try
            clsSelection.strUserDisplayName = gobjGlobalData.CurrentUser.DisplayName
            ' The combo text is converted to an integer at run time. Non-numeric text throws,
            ' which the Catch below shows.
            clsSelection.intStartPeriod = cboStart.Text
            clsSelection.intFKCompany = intFKCompany
            clsSelection.strReportName = vdgvR.Cells("strReportName").Value
            clsSelection.enmPayFrequency = DerivePayFrequency("")

            clsEmailMessage.GetEmailMessageByFeatureAndRecipient(GalneRen.Payroll.Enums.Recipient.Company, GalneRen.Payroll.Enums.EmailFunction.GlobalAutomatedReports, intFKCompany, strSubject, strMessage)
            ' Placeholders are filled before validation, so the check sees the final subject and
            ' body.
            clsEmail.ProcessEmailPlaceholders(True, clsSelection, strSubject, strMessage)

            If clsCompany.GetCompanyRow(intFKCompany, dstCompany) Then
                drCompany = dstCompany.Rows(0)

                If CheckEmailSubjectAndMessageIsValid(strSubject, strMessage, drCompany.strCompanyName, rlsBLL) Then
                    If drCompany.strEmailAddress = "" Then
                        blnSuccess = False
                        rlsBLL.Add(New clsBLLMessage("Company email not specified", BRASAVEL.clsEnum.enmMessageType.Error))
                    Else

                        clsEmail.SendEmail(intFKCompany, strSubject, strMessage, drCompany.strEmailAddress, rlsBLL, mlsCompanyAttachmentLocations)
                    End If
                Else
                    blnSuccess = False
                End If

            Else
                blnSuccess = False
                rlsBLL.Add(New clsBLLMessage("Company not found", BRASAVEL.clsEnum.enmMessageType.Error))
            End If
        Catch ex As Exception
            blnSuccess = False
            rlsBLL.Add(New clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

    Private Function CheckEmailSubjectAndMessageIsValid(ByVal strSubject As String, ByVal strMessage As String, ByVal strCompanyName As String, ByRef rlsBLL As List(Of clsBLLMessage)) As Boolean
        Dim blnSuccess As Boolean = True
        Try
            ' Only spaces are stripped, so text made only of spaces counts as missing. Tabs or
            ' line breaks count as content. If an exception is caught, the function falls through
            ' and returns False.
            If strSubject.Replace(" ", "") = "" Or strMessage.Replace(" ", "") = "" Then
                blnSuccess = False
                rlsBLL.Add(New clsBLLMessage("Failed to Send", strCompanyName, "No email subject/body has been assigned for this company", BRASAVEL.clsEnum.enmMessageType.Error, "https://www.talmevik.example/knowledgebase/email-message-maintenance/"))
            End If

            Return blnSuccess
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function


    ''' <summary>
    ''' Only report 15 is remapped. Email and Export always use 195. Other actions use the company's
    ''' payslip report when it is set and found, otherwise they keep 15. If the company row is
    ''' missing, rlngReportNumber is left unchanged. Callers here ignore the return value.
    ''' </summary>
    Private Function GetPayslipType(vlngReportNumber As Integer, vlngPKCompany As Integer, lngenmReportAction As GalneRen.Reports.Enums.ReportAction, ByRef rlngReportNumber As Integer)
        Dim blnSuccess As Boolean = True
        Dim clsCompany As New clsCompany
        Dim drCompany As dstCompany.tblCompanyRow
        Dim dstCompany As New dstCompany.tblCompanyDataTable
        Dim clsReportLocal As New clsReport
        'Amended to use new Payslip report detailed in Task 2375
        Try

            If vlngReportNumber = 15 Then ' Payslip dummy report
                mblnPayslipReport = True

                'Always use the Payslip dummy report when being emailed or exported
                If lngenmReportAction = GalneRen.Reports.Enums.ReportAction.Email Or lngenmReportAction = GalneRen.Reports.Enums.ReportAction.Export Then
                    rlngReportNumber = 195 ' Picks up the Qlikview Payslip report stored in the database tblReport
                Else
                    clsCompany.GetCompanyRow(vlngPKCompany, dstCompany)
                    If dstCompany.Count > 0 Then ' Company record exists
                        drCompany = dstCompany.Rows(0)

                        If drCompany.lngFKPayslipReport > 0 Then
                            ' Get the correct report number that relates to the payslip PK number in the Company table
                            If clsReportLocal.GetReportNumberFromReportPK(drCompany.lngFKPayslipReport, rlngReportNumber) Then
                                blnSuccess = True
                            Else
                                rlngReportNumber = 15 ' Payslip dummy report
                                blnSuccess = False
                            End If
                        Else
                            rlngReportNumber = 15 ' Payslip dummy report
                        End If

                    End If

                End If

            Else ' Any other report
                rlngReportNumber = vlngReportNumber

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

    ''' <summary>
    ''' This function checks whether the loop within the reports list has gotten onto a different company,
    ''' if it has, then it needs to send the previous companies report to that previous company. Its done
    ''' here so that if there are multiple reports meant for a co, it adds them all as attachments.s
    ''' </summary>
    ''' <param name="vintLastCoPK"></param>
    ''' <param name="vdgvR">The DataGridViewRow containing the current report/settings</param>
    ''' <param name="rlsBLLError">Used to notify if there was an error</param>
    ''' <returns>Boolean, True or False</returns>
    ''' <remarks></remarks>
    Public Function CheckForCompanyChange(vintLastCoPK As Integer, vdgvR As DataGridViewRow, ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean
        Dim blnSuccess As Boolean = True
        Dim drCo As dstCompany.tblCompanyRow
        Dim clsCo As New clsCompany
        Dim clsEmail As New clsEmail
        Dim dstCo As New dstCompany.tblCompanyDataTable
        Dim clsBllEr As New clsBLLMessage
        Dim clsSelect As New GalneRen.Payroll.clsSelectionEmailReport
        Dim clsValidate As New clsValidate
        Dim clsEmailMessage As New clsEmailMessage
        Dim strSubject As String = ""
        Dim strMessage As String = ""

        Try
            ' This throws away the previous company's queued attachments without sending them
            ' whenever its email address or email subject/body fails validation, and returns False. The loop ignores
            ' that return value, so the failure shows only through the message added to
            ' rlsBLLError.
            If vdgvR.Cells("lngFKCompany").Value <> vintLastCoPK Then
                clsCo.GetCompanyRow(vintLastCoPK, dstCo)
                drCo = dstCo.Rows(0)

                If clsValidate.ValidEmail(drCo.strEmailAddress) Then

                    clsSelect.strUserDisplayName = gobjGlobalData.CurrentUser.DisplayName
                    clsSelect.intStartPeriod = cboStart.Text
                    clsSelect.intFKCompany = vintLastCoPK
                    clsSelect.strReportName = vdgvR.Cells("strReportName").Value
                    clsSelect.enmPayFrequency = DerivePayFrequency("")
                    clsEmailMessage.GetEmailMessageByFeatureAndRecipient(GalneRen.Payroll.Enums.Recipient.Company, GalneRen.Payroll.Enums.EmailFunction.GlobalAutomatedReports, vintLastCoPK, strSubject, strMessage)
                    clsEmail.ProcessEmailPlaceholders(True, clsSelect, strSubject, strMessage)


                    If CheckEmailSubjectAndMessageIsValid(strSubject, strMessage, drCo.strCompanyName, rlsBLLError) Then

                        ' With nothing queued, no email goes out even when the template is valid.
                        ' After a send the list is replaced whatever SendEmail reports.
                        If mlsCompanyAttachmentLocations.Count > 0 Then
                            clsEmail.SendEmail(vdgvR.Cells("lngFKCompany").Value, strSubject, strMessage, drCo.strEmailAddress, rlsBLLError, mlsCompanyAttachmentLocations)

                            ' empty the list as they have been sent
                            mlsCompanyAttachmentLocations = New List(Of String)
                        End If

                    Else
                        ' Set those attachments not sent to empty
                        mlsCompanyAttachmentLocations = New List(Of String)

                        blnSuccess = False
                    End If
                Else
                    ' Invalid/No Email Address Assigned
                    clsBllEr.MessageDescription = "Invalid Company Email Address"
                    clsBllEr.MessageType = BRASAVEL.clsEnum.enmMessageType.Error
                    rlsBLLError.Add(clsBllEr)

                    ' Set those attachments not sent to empty
                    mlsCompanyAttachmentLocations = New List(Of String)

                    blnSuccess = False
                End If
            End If
        Catch ex As Exception
            ' Exceptions are rethrown rather than shown here, so a failure while changing company
            ' ends the whole report loop through its outer Catch.
            Throw ex
        End Try
        Return blnSuccess
    End Function

    ''' <summary>
    ''' Runs the company report once, protects the output file in place, and queues its path. The
    ''' path is added only when ProcessReport returns True. This uses the row's own engine, not the
    ''' Payslip override applied in the loop. An exception is shown to the user and False is
    ''' returned.
    ''' </summary>
    Private Function AttachCompanyReport(ByVal vintLastCoPK As Integer, ByVal vdgvR As DataGridViewRow,
                                 ByRef vlsAttachmentLocations As List(Of String),
                                 ByRef rlsBLLError As List(Of clsBLLMessage)) As Boolean

        Dim blnSuccess As Boolean = True
        Dim intGenericCount As Integer
        Dim bllMsg As New clsBLLMessage
        Dim clsEmail As New clsEmail
        Dim clsSelect As New GalneRen.Payroll.clsSelectionEmailReport
        Dim strAttachmentLocation As String
        Try

            GetPayslipType(vdgvR.Cells("lngReportNumber").Value, vdgvR.Cells("lngFKCompany").Value, vdgvR.Cells("lngEnumAction").Value, intGenericCount)

            UpdateDGVRStatus(vdgvR, "Running Report...")

            If ProcessReport(intGenericCount, False, True, vdgvR.Cells("lngFKCompany").Value, 0, vdgvR.Cells("lngEnumReportEngine").Value, strAttachmentLocation) Then

                ' Report 218 is converted to a protected CSV, with the same path as source and
                ' target. Every other report is PDF-protected.
                If intGenericCount = 218 Then
                    ConvertAndProtectCSV(True, strAttachmentLocation, strAttachmentLocation, vdgvR.Cells("lngFKCompany").Value)
                Else
                    ProtectPDF(True, strAttachmentLocation, vdgvR.Cells("lngFKCompany").Value)
                End If

                vlsAttachmentLocations.Add(strAttachmentLocation)
            Else
                blnSuccess = False
            End If

        Catch ex As Exception
            blnSuccess = False
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnSuccess
    End Function

#End Region


End Class
