' Sends email by two routes, Outlook automation or an authenticated SMTP client, and prepares the
' PDF files those emails can carry as attachments. GeneratePDFExport fills the shared
' gObjReportValues with the scope, tax periods and PDF output path, then hands it to the report
' engine, which writes the file. PasswordProtectPDF can then encrypt that file in place before a
' send function attaches it by path. Each function returns a Boolean rather than throwing, and
' both send routes write an audit record against the current company and user from gobjGlobalData.
Imports NORSAVEL.modReports
Imports VELRERIX

Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PdfSharp.Pdf.Security

Module modEmailing
    Private Const mstr_MODULE_NAME As String = "modEmailing"

#Region " Function Definitions "

    ''' <summary>
    ''' Builds and sends one mail item through the user's local Outlook. Returns True only when Send
    ''' completes without an exception. The attachment is added only when a location is given, and
    ''' the file name argument then becomes its display name.
    ''' </summary>
    Public Function SendEmailViaOutlook(ByVal vstrRecipientEmail As String,
                                        ByVal vstrEmailSubject As String,
                                        ByVal vstrEmailBody As String,
                                        Optional ByVal vstrAttachmentLocation As String = "",
                                        Optional ByVal vstrAttachmentFileName As String = "") As Boolean

        Dim blnSuccess As Boolean = True
        Dim attachment As Microsoft.Office.Interop.Outlook.Attachment
        Dim lngIntPosition As Integer

        Try

            ' Starts or attaches to Outlook through COM interop, so the mail goes out from
            ' whichever account that Outlook profile uses.
            Dim mApp As New Outlook.Application
            Dim mMailItem As Outlook._MailItem
            Dim mAttachments As Outlook.Attachments

            mMailItem = CType(mApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook._MailItem)
            mMailItem.Subject = vstrEmailSubject
            mMailItem.Body = vstrEmailBody
            mMailItem.To = vstrRecipientEmail
            If vstrAttachmentLocation <> "" Then
                ' Places the attachment at the end of the body text. For example, a body "Hello"
                ' of length 5 gives position 5.
                lngIntPosition = Int(vstrEmailBody.Length)
                mAttachments = mMailItem.Attachments
                attachment = mAttachments.Add(vstrAttachmentLocation, , lngIntPosition, vstrAttachmentFileName)
            End If
            mMailItem.Send()

            ' Reached only after Send returns, so a failed send never produces a success audit
            ' entry.
            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email Payslips ** - Email Employee Payslips - Emailed via Outlook", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)
        Catch mobjException As Exception
            ' Only a user abort, matched on this exact message text, is written to the audit
            ' trail. Any other error is shown to the user instead. Both are returned as False.
            If mobjException.Message = "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))" Then
                InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email Payslips ** - Email Employee Payslips - Email failed due to user aborting", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)
                blnSuccess = False
            Else
                gobjMessage.DisplayExceptionError(mobjException)
                blnSuccess = False
            End If
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Sends one HTML email through the given SMTP server using explicit credentials rather than
    ''' the Windows login. The sender display name and address go into From. Returns True only if
    ''' Send succeeds.
    ''' </summary>
    Public Function SendEmailViaSMTP(ByVal vstrSMTPServer As String,
                                       ByVal vlngSMTPPortNo As Integer,
                                       ByVal vstrSMTPLoginName As String,
                                       ByVal vstrSMTPLoginPassword As String,
                                       ByVal vstrSenderName As String,
                                       ByVal vstrRecipientEmail As String,
                                       ByVal vstrEmailSubject As String,
                                       ByVal vstrEmailBody As String,
                                       ByVal vstrEmailSenderAddress As String,
                                       ByVal vblnEmailSmtpSSL As Boolean,
                                       Optional ByVal vstrAttachmentLocation As String = "") As Boolean

        Dim blnSuccess As Boolean = True
        Dim mSmtpClient As New SmtpClient
        Dim mMailMessage As New MailMessage
        Dim attachment As System.Net.Mail.Attachment

        Try

            ' The body is sent as HTML, so plain line breaks would collapse. "Dear A" + NewLine +
            ' "Pay" becomes "Dear A<Br/>Pay".
            vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>")

            mSmtpClient.UseDefaultCredentials = False
            mSmtpClient.Credentials = New System.Net.NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword)
            mSmtpClient.Port = vlngSMTPPortNo
            mSmtpClient.EnableSsl = vblnEmailSmtpSSL
            mSmtpClient.Host = vstrSMTPServer

            mMailMessage = New MailMessage()
            mMailMessage.From = New System.Net.Mail.MailAddress(vstrEmailSenderAddress, vstrSenderName)
            mMailMessage.To.Add(vstrRecipientEmail)
            mMailMessage.Subject = vstrEmailSubject
            mMailMessage.IsBodyHtml = True
            mMailMessage.Body = vstrEmailBody
            If vstrAttachmentLocation <> "" Then
                ' The attachment name shown to the recipient comes from the file name in this
                ' path. No separate display name is accepted here.
                attachment = New System.Net.Mail.Attachment(vstrAttachmentLocation)
                mMailMessage.Attachments.Add(attachment)
            End If

            mSmtpClient.Send(mMailMessage)

            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email Payslips ** - Email Employee Payslips - Emailed via SMTP", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)
        Catch mobjSmtpException As SmtpException
            blnSuccess = False
        Catch mobjException As Exception
            gobjMessage.DisplayExceptionError(mobjException)
            blnSuccess = False
        Finally
            ' Runs on success and failure alike, releasing the message, its attachment handle and
            ' the client connection.
            mMailMessage.Dispose()
            mSmtpClient.Dispose()
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Configures the shared report settings for one automated PDF export and runs the report. Its
    ''' scope comes from, in order, the employee ID, the company ID, and then the node selected in
    ''' the main form's company tree.
    ''' </summary>
    Public Function GeneratePDFExport(ByVal vstrPDFPath As String,
                                      ByVal vintReportID As Integer,
                                      ByVal vstrPayFrequency As String,
                                      ByVal vlngTaxPeriodStart As Integer,
                                      ByVal vlngTaxPeriodEnd As Integer,
                                      ByVal vlngFKCompany As Integer,
                                      ByVal vlngFKEmployee As Integer,
                                      ByVal vblnIncludeAlreadyEmailed As Boolean) As Boolean

        Dim blnSuccess As Boolean = True
        Dim mobjCompanys As VELRERIX.clsCompanys
        Dim mobjCompany As VELRERIX.clsCompany
        Dim mobjDataset As New DataSet
        Dim mFormCollection As FormCollection
        Dim frmMainForm As frmMain
        Dim mstrCurrentLevelType As String = ""
        Dim mobjTreeNode As New TreeNode
        Dim mobjTreeView As New TreeView

        Try

            ' The main form is found by name among the open forms. When it is absent, the
            ' tree-based scope below has nothing to read.
            mFormCollection = System.Windows.Forms.Application.OpenForms
            frmMainForm = CType(mFormCollection.Item("frmMain"), frmMain)
            If frmMainForm IsNot Nothing Then
                mobjTreeView = CType(mFormCollection.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany"), TreeView)
                mobjTreeNode = mobjTreeView.SelectedNode
            End If

            If frmMainForm Is Nothing Then  'this case is when called from Hr processing page. have removed treeviewcontrol from hr processing pge.
            Else
                mstrCurrentLevelType = frmMainForm.tvwCompany.SelectedNode.Name
            End If

            gObjReportValues = New clsReportValues

            gObjReportValues.PayFrequency = vstrPayFrequency

            ' Both 0 and -1 mean "not supplied". The employee takes precedence, so employee 42
            ' with company 7 sets only EmployeeId = 42.
            If vlngFKEmployee <> 0 And vlngFKEmployee <> -1 Then
                gObjReportValues.EmployeeId = CInt(vlngFKEmployee)
            ElseIf vlngFKCompany <> 0 And vlngFKCompany <> -1 Then
                gObjReportValues.CompanyId = CInt(vlngFKCompany)
                mobjCompanys = New VELRERIX.clsCompanys
                gobjVELRERIX.TorteTecSelectEntity("Company", vlngFKCompany, mobjCompanys)
                If mobjCompanys.Count > 0 Then
                    ' The collection is read from index 1 as its first item. If the lookup returns
                    ' nothing, the current company's name is used instead.
                    mobjCompany = mobjCompanys(1)
                    gObjReportValues.CompanyName = mobjCompany.CompanyName
                Else
                    gObjReportValues.CompanyName = gobjGlobalData.CurrentCompany.CompanyName
                End If
            Else

                ' The scope is chosen by the node name's prefix. With no main form the name stays
                ' "", so Substring throws, and the call ends in the catch below and returns False.
                If mstrCurrentLevelType.Substring(0, 3) = "Com" Then
                    gObjReportValues.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

                ElseIf mstrCurrentLevelType.Substring(0, 3) = "Emp" Then
                    gObjReportValues.EmployeeId = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

                ElseIf mstrCurrentLevelType.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(gObjReportValues)

                End If

            End If

            gObjReportValues.ReportId = vintReportID

            gObjReportValues.IncLeavers = True

            gObjReportValues.TaxPeriodStart = vlngTaxPeriodStart
            gObjReportValues.TaxPeriodEnd = vlngTaxPeriodEnd

            gObjReportValues.ExportPDF = True
            gObjReportValues.ExportPDFPath = vstrPDFPath
            gObjReportValues.AutomatedReports = True

            ' The caller's "include" flag is stored inverted, as the report's "exclude" flag.
            If vblnIncludeAlreadyEmailed = True Then
                gObjReportValues.ExcludeAlreadyEmailed = False
            Else
                gObjReportValues.ExcludeAlreadyEmailed = True
            End If

            ' Report IDs of 172 and above go through RunReportDll, whose outcome does not change
            ' blnSuccess. Lower IDs go through InitReport, whose result is returned.
            If vintReportID >= 172 Then
                Call RunReportDll(vintReportID, mobjDataset, False, Nothing)
            Else
                blnSuccess = InitReport(gObjReportValues, Nothing)
            End If

        Catch mobjException As Exception
            gobjMessage.DisplayExceptionError(mobjException)
            blnSuccess = False
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Re-saves an existing PDF over itself with one password used for both opening and owner
    ''' rights, and every permission left granted. Returns False unless the save completes.
    ''' </summary>
    Public Function PasswordProtectPDF(ByVal vstrPDFLocation As String, ByVal vstrPDFPassword As String) As Boolean

        Dim blnSuccess As Boolean = False

        Try

            Dim document As PdfDocument
            ' Opens the file for modification with the given literal as the password argument. Any
            ' failure to open lands in the catch, which leaves blnSuccess False.
            document = PdfReader.Open(vstrPDFLocation, "some text")
            With document.SecuritySettings
                .UserPassword = vstrPDFPassword
                .OwnerPassword = vstrPDFPassword
                .PermitAnnotations = True
                .PermitAssembleDocument = True
                .PermitExtractContent = True
                .PermitFormsFill = True
                .PermitFullQualityPrint = True
                .PermitModifyDocument = True
                .PermitPrint = True
            End With
            ' Overwrites the source file, so the unprotected copy no longer exists at this path
            ' afterwards.
            document.Save(vstrPDFLocation)
            blnSuccess = True

        Catch mobjException As Exception
            gobjMessage.DisplayExceptionError(mobjException)
        End Try

        Return blnSuccess

    End Function


#End Region

End Module
