/*
 * Sends email on behalf of a company, either by driving the Outlook desktop application through
 * COM or through an SMTP server, and can password-protect a PDF in place. The public SendEmail and
 * SendEmailToCompanyContact methods load the company row through clsCompany.GetCompanyRow, record
 * problems in a caller-supplied message list, and then pick a route from the row's stored
 * delivery-method value: None stops, Outlook goes to the Outlook helpers, and anything else goes
 * to the SMTP helpers. The SMTP settings (server, port, login, sender name and address, SSL flag)
 * all come from that row, while the Outlook route uses whatever account Outlook itself sends from.
 * Warnings never stop a send; Critical messages set the returned flag to false. SendReportPassword
 * builds a fixed message and routes it through SendEmail.
 */
using System;
using System.Linq;
using System.Net;
using System.Collections.Generic;
using System.Net.Mail;
using Microsoft.Office.Interop.Outlook;
using DORVAVO.Datasets.Standard;
using Application = Microsoft.Office.Interop.Outlook.Application;
using Attachment = System.Net.Mail.Attachment;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using Exception = System.Exception;

namespace BRASAVEL.Functions
{
    public class clsEmail
    {
        #region Methods

        /// <summary>
        /// The recipient here is the company's own stored address, not a parameter. An empty
        /// subject or body only adds a Warning, and sending still goes ahead. The method returns
        /// false when the stored address is empty, when the delivery method is None, or when the
        /// Outlook send ends with the abort message. If no company row is found, nothing is sent
        /// and true is returned. An empty vstrAttachmentLocation means no attachment.
        /// </summary>
        public bool SendEmailToCompanyContact(int vlngPKCompany, string vstrSubject, string vstrBody, ref List<clsBLLMessage> rlsBLLError, string vstrAttachmentLocation = "")
        {
            bool blnReturnStatus = true;

            clsCompany objBLLCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsBLLMessage objBLLMessage = new clsBLLMessage();

            try
            {
                // The check is an exact comparison with "", so a null subject is not reported
                // here.
                if (vstrSubject == "")
                {
                    objBLLMessage.MessageDescription = "No email subject specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(objBLLMessage);
                }
                if (vstrBody == "")
                {
                    objBLLMessage.MessageDescription = "No email body specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(objBLLMessage);
                }

                if (blnReturnStatus)
                {
                    // GetCompanyRow fills dtblCompany through the ref parameter, and only its
                    // first row is read below.
                    objBLLCompany.GetCompanyRow(vlngPKCompany, ref dtblCompany);
                    if (dtblCompany.Rows.Count > 0)
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                        // An empty stored address is Critical, so no delivery route is tried.
                        if (drCompany.strEmailAddress == "")
                        {
                            objBLLMessage.MessageDescription = "No email recipient specified.";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objBLLMessage);
                            blnReturnStatus = false;
                        }
                        else
                        {
                            // The delivery method is stored as an int and compared against enum
                            // casts. Any value other than None or Outlook falls through to the
                            // SMTP branch.
                            if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                            {
                                objBLLMessage.MessageDescription = "No email delivery method specified.";
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                rlsBLLError.Add(objBLLMessage);
                                blnReturnStatus = false;
                            }
                            else if(drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                            {
                                // This branch uses the process-check Outlook variant, which reuses
                                // a running Outlook instance when one is found. The body is passed
                                // unchanged here, whereas SendEmail first turns newlines into
                                // <br/>.
                                if (vstrAttachmentLocation == "")
                                {
                                    if (!(SendEmailViaOutlookWithOutlookProcessCheck(drCompany.strEmailAddress, vstrSubject, vstrBody)))
                                    {
                                        objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                        objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                        rlsBLLError.Add(objBLLMessage);
                                        blnReturnStatus = false;
                                    }
                                }
                                else
                                {
                                    if (!(SendEmailViaOutlookWithOutlookProcessCheck(drCompany.strEmailAddress, vstrSubject, vstrBody, vstrAttachmentLocation)))
                                    {
                                        objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                        objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                        rlsBLLError.Add(objBLLMessage);
                                        blnReturnStatus = false;
                                    }
                                }
                            }
                            else
                            {
                                // The bool from SendEmailViaSMTP is not read. That method either
                                // returns true or throws, so an SMTP failure reaches the caller as
                                // an exception, not as a false return.
                                if(vstrAttachmentLocation == "")
                                {
                                    SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName, drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, drCompany.strEmailAddress, vstrSubject, vstrBody, drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL);
                                }
                                else
                                {
                                    SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName, drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, drCompany.strEmailAddress, vstrSubject, vstrBody, drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Exceptions from the lookup or the send propagate to the caller. Any Warning
                // added earlier stays in rlsBLLError.
                throw ex;
            }

            return blnReturnStatus;
        }

        /// <summary>
        /// Unlike SendEmailToCompanyContact, the caller supplies the recipient here; the company
        /// row only supplies the delivery method and SMTP settings. For example, an empty subject
        /// with a non-empty recipient adds one Warning and still sends, returning true if Outlook
        /// succeeds.
        /// </summary>
        public bool SendEmail(int vlngPKCompany, string vstrSubject, string vstrBody, string vstrRecipient, ref List<clsBLLMessage> rlsBLLError, string vstrAttachmentLocation = "")
        {
            bool blnReturnStatus = true;

            clsCompany objBLLCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsBLLMessage objBLLMessage = new clsBLLMessage();

            try
            {
                if (vstrSubject == "")
                {
                    objBLLMessage.MessageDescription = "No email subject specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(objBLLMessage);
                }
                if (vstrBody == "")
                {
                    objBLLMessage.MessageDescription = "No email body specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(objBLLMessage);
                }
                // An empty recipient is Critical and sets the flag to false. The check below then
                // skips the company lookup entirely, so no send is attempted.
                if (vstrRecipient == "")
                {
                    objBLLMessage.MessageDescription = "No email recipient specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    rlsBLLError.Add(objBLLMessage);
                    blnReturnStatus = false;
                }

                if (blnReturnStatus)
                {
                    objBLLCompany.GetCompanyRow(vlngPKCompany, ref dtblCompany);
                    if (dtblCompany.Rows.Count > 0)
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                        if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                        {
                            objBLLMessage.MessageDescription = "No email delivery method specified.";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(objBLLMessage);
                            blnReturnStatus = false;
                        }
                        else if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                        {
                            if (vstrAttachmentLocation == "")
                            {
                                // Newlines become <br/> because the Outlook helper sets the text
                                // as HTMLBody, where raw line breaks do not show. This path uses
                                // SendEmailViaOutlook, which creates its own Application object
                                // without looking for a running Outlook process.
                                if (!(SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"))))
                                {
                                    objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                    objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(objBLLMessage);
                                    blnReturnStatus = false;
                                }
                            }
                            else
                            {
                                if (!(SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), vstrAttachmentLocation)))
                                {
                                    objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                    objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(objBLLMessage);
                                    blnReturnStatus = false;
                                }
                            }
                        }
                        else
                        {
                            if (vstrAttachmentLocation == "")
                            {
                                // The body is converted here and again inside SendEmailViaSMTP.
                                // After this Replace no Environment.NewLine is left, so the second
                                // Replace changes nothing.
                                SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName, drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL);
                            }
                            else
                            {
                                SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName, drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                            }                            

                        }                        
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnStatus;
        }

        /// <summary>
        /// This overload takes a list of attachment paths. It does no subject, body or recipient
        /// checks and goes straight to the company lookup. An empty list sends with no attachments,
        /// while a null list throws when the helpers enumerate it.
        /// </summary>
        public bool SendEmail(int vlngPKCompany, string vstrSubject, string vstrBody, string vstrRecipient, ref List<clsBLLMessage> rlsBLLError, List<string> vlsAttachmentLocations)
        {
            // numbered versions above are for "back compatability" on code that does not yet take into account multiple attachments

            bool blnReturnStatus = true;

            clsCompany objBLLCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            // This list collects messages in the shared message type used by the Outlook list
            // overload. It is converted into rlsBLLError only when that overload returns false.
            List<GalneRen.Generic.clsMessage> lsMessage = new List<GalneRen.Generic.clsMessage>();

            try
            {
                objBLLCompany.GetCompanyRow(vlngPKCompany, ref dtblCompany);
                if (dtblCompany.Rows.Count > 0)
                {
                    drCompany = (dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                    if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                    {
                        objBLLMessage.MessageDescription = "No email delivery method specified.";
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(objBLLMessage);
                        blnReturnStatus = false;
                    }
                    else if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                    {
                        // When the Outlook send reports an abort, ConvertSharedMessageToBLLMessage
                        // copies the collected messages into the caller's list before false is
                        // returned.
                        if (!(SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>") , vlsAttachmentLocations, ref lsMessage)))
                        {
                            objBLLMessage.ConvertSharedMessageToBLLMessage(lsMessage, ref rlsBLLError);
                            blnReturnStatus = false;
                        }                            
                    }
                    else
                    {
                        // Newlines in the body are replaced before the call, so the replacement
                        // inside SendEmailViaSMTP finds none left to change.
                        SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName, drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "</br>"), drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vlsAttachmentLocations);                                                        
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnStatus;
        }

        /// <summary>
        /// Builds an SmtpClient from the company's settings and an HTML MailMessage, then sends
        /// synchronously. It has no false path: it returns true after Send or lets the exception
        /// escape. An empty or null attachment path means no attachment.
        /// </summary>
        private bool SendEmailViaSMTP(string vstrSMTPServer, int vlngSMTPPortNo, string vstrSMTPLoginName, string vstrSMTPLoginPassword, string vstrSenderName, string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrEmailSenderAddress, bool vblnEmailSmtpSSL, string vstrAttachmentLocation = "")
        {
            SmtpClient objSMTPClient = new SmtpClient();
            MailMessage objMailMessage = new MailMessage();
            Attachment objAttachment = null;

            try
            {
                // IsBodyHtml is set to true below, so these <Br/> tags render as line breaks.
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");

                // Setting UseDefaultCredentials replaces the client's Credentials, so it has to
                // come before the NetworkCredential assignment. Otherwise the supplied login would
                // be discarded.
                objSMTPClient.UseDefaultCredentials = false;
                objSMTPClient.Credentials = new NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                objSMTPClient.Port = vlngSMTPPortNo;
                objSMTPClient.EnableSsl = vblnEmailSmtpSSL;
                objSMTPClient.Host = vstrSMTPServer;

                objMailMessage = new MailMessage();
                objMailMessage.From = new MailAddress(vstrEmailSenderAddress, vstrSenderName);
                // MailAddressCollection.Add parses the string and accepts a comma-separated list.
                // A malformed address throws FormatException before anything is sent.
                objMailMessage.To.Add(vstrRecipientEmail);
                objMailMessage.Subject = vstrEmailSubject;
                objMailMessage.IsBodyHtml = true;
                objMailMessage.Body = vstrEmailBody;
                if(!(string.IsNullOrEmpty(vstrAttachmentLocation)))
                {
                    // Attachment(string) opens the file at that path, so a missing or locked file
                    // throws here and the message is not sent.
                    objAttachment = new Attachment(vstrAttachmentLocation);
                    objMailMessage.Attachments.Add(objAttachment);
                }
                objSMTPClient.Send(objMailMessage);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// This is the list form of the SMTP helper. Each path becomes one Attachment, in list
        /// order, and an empty list sends with none. Like the single-path form, it returns true or
        /// throws.
        /// </summary>
        private bool SendEmailViaSMTP(string vstrSMTPServer, int vlngSMTPPortNo, string vstrSMTPLoginName, string vstrSMTPLoginPassword, string vstrSenderName, string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrEmailSenderAddress, bool vblnEmailSmtpSSL, List<string> vlsAttachmentLocation)
        {
            SmtpClient objSMTPClient = new SmtpClient();
            MailMessage objMailMessage = new MailMessage();
            Attachment objAttachment = null;

            try
            {
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");

                objSMTPClient.UseDefaultCredentials = false;
                objSMTPClient.Credentials = new NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                objSMTPClient.Port = vlngSMTPPortNo;
                objSMTPClient.EnableSsl = vblnEmailSmtpSSL;
                objSMTPClient.Host = vstrSMTPServer;

                objMailMessage = new MailMessage();
                objMailMessage.From = new MailAddress(vstrEmailSenderAddress, vstrSenderName);
                objMailMessage.To.Add(vstrRecipientEmail);
                objMailMessage.Subject = vstrEmailSubject;
                objMailMessage.IsBodyHtml = true;
                objMailMessage.Body = vstrEmailBody;

                // A single unreadable path throws inside the loop, so the whole message is
                // abandoned, not sent without that file.
                foreach(string strAttachmentLocation in vlsAttachmentLocation)
                {
                    objAttachment = new Attachment(strAttachmentLocation);
                    objMailMessage.Attachments.Add(objAttachment);
                }

                objSMTPClient.Send(objMailMessage);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// Creates a fresh Outlook mail item, sets it to HTML, adds at most one attachment and
        /// calls Send. It returns false only when the caught exception's message equals the abort
        /// text tested below; every other exception is rethrown.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrAttachmentLocation = "")
        {
            bool blnReturnStatus = true;

            // Application and the mail item are created before the try block. A failure to start
            // or reach Outlook therefore propagates directly, without the abort check.
            Application objOutlookApp= new Application();
            MailItem objMailItem = objOutlookApp.CreateItem(OlItemType.olMailItem) as MailItem;

            Attachments objAttachments;
            Microsoft.Office.Interop.Outlook.Attachment objAttachment;
            int intCounter = 0;
            string strFileToAttach = "";

            try
            {
                objMailItem.Subject = vstrEmailSubject;
                objMailItem.HTMLBody = vstrEmailBody;
                // The HTML format matches the HTMLBody set above, so the <br/> tags that callers
                // insert show as line breaks.
                objMailItem.BodyFormat = OlBodyFormat.olFormatHTML;
                objMailItem.To = vstrRecipientEmail;
                if (!(string.IsNullOrEmpty(vstrAttachmentLocation)))                
                {
                    // olByValue embeds a copy of the file's contents in the mail item, not a link
                    // to the path.
                    objMailItem.Attachments.Add(vstrAttachmentLocation, OlAttachmentType.olByValue);
                }
                objMailItem.Send();
            }
            catch (Exception ex)
            {
                // This compares the whole message text, not an error code. The same failure
                // reported with different wording is rethrown, not turned into false.
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturnStatus = false;
                }
                else
                {
                    throw ex;
                }
            }
            return blnReturnStatus;
        }

        /// <summary>
        /// This is the list form of the Outlook sender. Every path is attached in list order before
        /// Send. On an abort it returns false, which makes the list overload of SendEmail convert
        /// rlsMessage into BLL messages.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, List<string> vlsAttachmentLocation, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool blnReturnStatus = true;

            Application objOutlookApp = new Application();
            MailItem objMailItem = objOutlookApp.CreateItem(OlItemType.olMailItem) as MailItem;
            Attachments objAttachments = objMailItem.Attachments;

            string strFileToAttach = "";
            int intCounter = 0;

            try
            {
                objMailItem.Subject = vstrEmailSubject;
                objMailItem.HTMLBody = vstrEmailBody;
                objMailItem.BodyFormat = OlBodyFormat.olFormatHTML;
                objMailItem.To = vstrRecipientEmail;
                foreach (string strAttachmentLocation in vlsAttachmentLocation)
                {
                    objMailItem.Attachments.Add(strAttachmentLocation, OlAttachmentType.olByValue);
                }
                

                objMailItem.Send();
                               
            }
            catch (Exception ex)
            {
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturnStatus = false;
                }
                else
                {
                    throw ex;
                }
            }
            return blnReturnStatus;
        }

        /// <summary>
        /// Looks for a running process named OUTLOOK. If one exists, it fetches the running
        /// instance with GetActiveObject; otherwise it creates a new Application. Because this
        /// lookup is inside the try block, its failures pass through the same abort check as the
        /// send.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrAttachmentLocation = "")
        {
            bool blnReturnStatus = true;

            Application objOutlookApp;
            MailItem objMailItem;

            Attachments objAttachments;
            Microsoft.Office.Interop.Outlook.Attachment objAttachment;
            int intCounter = 0;
            string strFileToAttach = "";

            try
            {
                System.Diagnostics.Process[] processes = System.Diagnostics.Process.GetProcessesByName("OUTLOOK");
                int size = processes.Length;

                // The process count only chooses between attaching to an instance and creating
                // one. If a process exists but its automation object is not yet available,
                // GetActiveObject throws. That exception is rethrown unless its message matches
                // the abort text.
                if (size > 0)
                {
                    objOutlookApp = System.Runtime.InteropServices.Marshal.GetActiveObject("Outlook.Application") as Application;
                }
                else
                {
                    objOutlookApp = new Application();
                }

                objMailItem = objOutlookApp.CreateItem(OlItemType.olMailItem) as MailItem;

                objMailItem.Subject = vstrEmailSubject;
                objMailItem.HTMLBody = vstrEmailBody;
                objMailItem.BodyFormat = OlBodyFormat.olFormatHTML;
                objMailItem.To = vstrRecipientEmail;
                if (!(string.IsNullOrEmpty(vstrAttachmentLocation)))
                {
                    objMailItem.Attachments.Add(vstrAttachmentLocation, OlAttachmentType.olByValue);
                }
                // The attachment, if any, is added before Send because the item cannot be changed
                // once it has been sent.
                objMailItem.Send();
            }
            catch (Exception ex)
            {
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturnStatus = false;
                }
                else
                {
                    throw ex;
                }                
            }
            return blnReturnStatus;
        }

        /// <summary>
        /// This is the list form of the process-check sender. It chooses an Outlook instance the
        /// same way and attaches every path in order. It returns false only on the exact abort
        /// message.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, List<string> vlsAttachmentLocation)
        {
            bool blnReturnStatus = true;

            Application objOutlookApp;
            MailItem objMailItem;

            Attachments objAttachments;
            Microsoft.Office.Interop.Outlook.Attachment objAttachment;
            int intCounter = 0;
            string strFileToAttach = "";

            try
            {
                System.Diagnostics.Process[] processes = System.Diagnostics.Process.GetProcessesByName("OUTLOOK");
                int size = processes.Length;

                if (size > 0)
                {
                    objOutlookApp = System.Runtime.InteropServices.Marshal.GetActiveObject("Outlook.Application") as Application;
                }
                else
                {
                    objOutlookApp = new Application();
                }

                objMailItem = objOutlookApp.CreateItem(OlItemType.olMailItem) as MailItem;

                objMailItem.Subject = vstrEmailSubject;
                objMailItem.HTMLBody = vstrEmailBody;
                objMailItem.BodyFormat = OlBodyFormat.olFormatHTML;
                objMailItem.To = vstrRecipientEmail;

                foreach (string strAttachmentLocation in vlsAttachmentLocation)
                {
                    objMailItem.Attachments.Add(strAttachmentLocation, OlAttachmentType.olByValue);
                }
                objMailItem.Send();
                              
            }
            catch (Exception ex)
            {
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturnStatus = false;
                }
                else
                {
                    throw ex;
                }
            }
            return blnReturnStatus;
        }

        /// <summary>
        /// Opens the PDF at vstrPDFLocation, sets the given password as both the user and the owner
        /// password, grants every listed permission, and saves over the same path. It returns true
        /// or throws. Because the file is opened with the same password, a file already protected
        /// with that password can be processed again.
        /// </summary>
        public bool PasswordProtectPDF(string vstrPDFLocation, string vstrPDFPassword)
        {
            bool blnReturnStatus = true;

            try
            {
                // Open an existing document. Providing an unrequired password is ignored.
                PdfDocument document = PdfReader.Open(vstrPDFLocation, vstrPDFPassword);

                PdfSharp.Pdf.Security.PdfSecuritySettings securitySettings = document.SecuritySettings;

                // Setting one of the passwords automatically sets the security level to 
                // PdfDocumentSecurityLevel.Encrypted128Bit.
                securitySettings.UserPassword = vstrPDFPassword;
                // With identical user and owner passwords, anyone who can open the file also holds
                // owner rights, and the permissions below are all granted anyway.
                securitySettings.OwnerPassword = vstrPDFPassword;

                securitySettings.PermitAnnotations = true;
                securitySettings.PermitAssembleDocument = true;
                securitySettings.PermitExtractContent = true;
                securitySettings.PermitFormsFill = true;
                securitySettings.PermitFullQualityPrint = true;
                securitySettings.PermitModifyDocument = true;
                securitySettings.PermitPrint = true;

                // Saving to the path the file was read from replaces the unprotected copy at that
                // location.
                document.Save(vstrPDFLocation);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnStatus;
        }

        /// <summary>
        /// Builds a fixed subject and an HTML body that states the new password, then sends it
        /// through the single-attachment SendEmail overload with no attachment. That call's result
        /// is returned. The body already uses &lt;br/&gt;, so SendEmail's newline conversion leaves
        /// it unchanged.
        /// </summary>
        public static bool SendReportPassword(int lngPKCompany, string strEmailAddress, string strPassword, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnStatus = true;
            string strSubject = "";
            string strBody = "";
            clsEmail objBLLEmail = new clsEmail();

            try
            {
                strSubject = "Accessing your payroll reports";
                strBody = "To ensure that your payroll reports are securely delivered to you a new password has been applied to your account. <br/> <br/> Your password for all future payroll reports will be {password}.";
                // String.Replace substitutes every "{password}" occurrence, and the template has
                // exactly one. A null strPassword removes the placeholder instead of throwing.
                strBody = strBody.Replace("{password}", strPassword);

                // The caller's address is the recipient. An empty one yields a Critical message
                // and false without any company lookup. Warnings for an empty subject or body
                // cannot occur, because both are fixed text.
                blnReturnStatus = objBLLEmail.SendEmail(lngPKCompany, strSubject, strBody, strEmailAddress, ref rlsBLLMessage);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnStatus;
        }

        #endregion
    }
}
