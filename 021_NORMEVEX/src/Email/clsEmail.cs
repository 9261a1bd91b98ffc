/*
 * Sends email on behalf of a stored company record and also password-protects PDF files and fills
 * report email templates. The three public SendEmail... entry points load the company row by key
 * through clsCompany.GetCompanyRow and check addresses with the shared objValidate. They then read
 * lngEmailDeliveryMethodEnum: None stops with a warning, Outlook goes to an Outlook interop
 * overload, and any other value goes to a SendEmailViaSMTP overload built from the row's server,
 * port, login and SSL settings. Problems are appended to the caller's clsBLLMessage list and
 * reported by a false return, while unexpected exceptions reach the caller. Recipient strings may
 * carry several addresses separated by semicolons. ProcessEmailPlaceholders swaps bracketed tokens
 * in a subject and body for company, employee, title and pay frequency values.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Net.Mail;
using BRASAVEL;

using GalneRen.Payroll;

using DORVAVO.Datasets.Standard;

using System.Diagnostics;
using System.Runtime.InteropServices;

using PdfSharp.Pdf.IO;
using PdfSharp.Pdf;
using PdfSharp.Pdf.Security;

using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;


namespace NORMEVEX.Email
{
    public class clsEmail
    {
        /// <summary>
        /// One validator instance serves every method of this object; its ValidEmail result alone
        /// decides whether the contact, recipient and SMTP sender addresses are accepted before any
        /// delivery is attempted.
        /// </summary>
        private BRASAVEL.clsValidate objValidate = new BRASAVEL.clsValidate();

        /// <summary>
        /// Sends to the address stored on the company row, not to a caller-given one. It returns
        /// false, with a Warning appended, when that address is empty or invalid, when the delivery
        /// method is None, when the SMTP sender address is invalid or when Outlook reports an
        /// abort. It returns true when the message was handed on, and also when GetCompanyRow
        /// yields no row, because then nothing is attempted. An empty vstrAttachmentLocation means
        /// no attachment.
        /// </summary>
        public bool SendEmailToCompanyContact(int vlngPKCompany, string vstrSubject, string vstrBody, ref List<clsBLLMessage> rlsBLLError, string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            try
            {
                // Subject and body are compared only against the empty string, so these checks add
                // an Error entry for "" but pass a null argument through.
                if (vstrSubject == "")
                {
                    objBLLMessage.MessageDescription = "No email subject specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }
                if (vstrBody == "")
                {
                    objBLLMessage.MessageDescription = "No email body specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }
                if (blnReturn)
                {
                    // GetCompanyRow fills dtCompany through the ref parameter; only the first row
                    // is read, and an empty table skips every later step while blnReturn stays
                    // true.
                    objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany);
                    if (dtCompany.Rows.Count > 0)
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                        // The company contact address is the recipient here, so an empty value
                        // ends the method with a Warning and a false return before any delivery
                        // settings are looked at.
                        if (drCompany.strEmailAddress == "")
                        {
                            objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName;
                            objBLLMessage.MessageTitle = "No email recipient specified.";
                            objBLLMessage.MessageDescription = "A company email address has not been provided in Company Maintenance.";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                            rlsBLLError.Add(objBLLMessage);
                            blnReturn = false;
                        }
                        else
                        {
                            // The recipient is validated before the delivery method is inspected,
                            // so an invalid contact address is reported even when delivery is set
                            // to None.
                            if (objValidate.ValidEmail(drCompany.strEmailAddress))
                            {
                                // The delivery method is a stored integer compared with the enum
                                // casts: None stops, Outlook uses the interop route, and every
                                // other value falls through to SMTP.
                                if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                                {
                                    objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName;
                                    objBLLMessage.MessageTitle = "Delivery method not specified.";
                                    objBLLMessage.MessageDescription = "No email delivery method specified is Company Maintenance.";
                                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                    rlsBLLError.Add(objBLLMessage);
                                    blnReturn = false;
                                }
                                else if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                                {
                                    // Both branches call the same method and differ only in
                                    // passing "" or the path; the callee treats an empty path as
                                    // no attachment.
                                    if (vstrAttachmentLocation == "")
                                    {
                                        // The process-check variant reuses a running Outlook
                                        // instance when one exists and puts the whole address into
                                        // To; a false return means Outlook raised its abort
                                        // exception, which is turned into a Warning here.
                                        if (!SendEmailViaOutlookWithOutlookProcessCheck(drCompany.strEmailAddress, vstrSubject, vstrBody, ""))
                                        {
                                            objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName;
                                            objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                            objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                            rlsBLLError.Add(objBLLMessage);
                                            blnReturn = false;
                                        }
                                    }
                                    else
                                    {
                                        if (!SendEmailViaOutlookWithOutlookProcessCheck(drCompany.strEmailAddress, vstrSubject, vstrBody, vstrAttachmentLocation))
                                        {
                                            objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName;
                                            objBLLMessage.MessageDescription = "Unable to send via Outlook.";
                                            objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                            rlsBLLError.Add(objBLLMessage);
                                            blnReturn = false;
                                        }
                                    }
                                }
                                else
                                {
                                    // SMTP needs a valid sender address from the company row;
                                    // server, port, login, sender name and SSL flag are all taken
                                    // from the same row.
                                    if (objValidate.ValidEmail(drCompany.strEmailSenderAddress))
                                    {
                                        if (vstrAttachmentLocation == "")
                                        {
                                            // The SMTP helper only ever returns true or throws, so
                                            // its result is not checked; a failed send surfaces as
                                            // an exception, not as a Warning in rlsBLLError.
                                            SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName,
                                   drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, drCompany.strEmailAddress, vstrSubject, vstrBody,
                                   drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, "");
                                        }
                                        else
                                        {

                                            SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName,
                                                   drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, drCompany.strEmailAddress, vstrSubject, vstrBody,
                                                   drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                                        }
                                    }
                                    else
                                    {
                                        // The message location names both the company and the
                                        // rejected sender address, so the user can see which value
                                        // to correct in Company Maintenance.
                                        objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName + " | Email: " + drCompany.strEmailSenderAddress;
                                        objBLLMessage.MessageTitle = "Invalid Email Address";
                                        objBLLMessage.MessageDescription = "The SMTP sender email address for this company is invalid.";
                                        objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                        rlsBLLError.Add(objBLLMessage);
                                        blnReturn = false;
                                    }
                                }
                            }
                            else
                            {
                                // Reached when the stored contact address is present but fails
                                // ValidEmail; the location shows the rejected address.
                                objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName + " | Email: " + drCompany.strEmailAddress;
                                objBLLMessage.MessageTitle = "Invalid Email Address";
                                objBLLMessage.MessageDescription = "The email address of the company contact is invalid.";
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                rlsBLLError.Add(objBLLMessage);
                                blnReturn = false;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception from loading, validation or sending reaches the caller instead of
                // being turned into a message.
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Sends to a caller-given recipient string that may hold several addresses separated by
        /// semicolons. Each part is checked after spaces are removed, and sending only happens when
        /// every non-empty part passes. The original string, not the cleaned parts, is what is
        /// passed on to Outlook or SMTP. Newlines in the body become &lt;br/&gt; because both
        /// routes send HTML. Returns true when the message was handed on or when no company row
        /// exists.
        /// </summary>
        public bool SendEmail(int vlngPKCompany, string vstrSubject, string vstrBody, string vstrRecipient, ref List<clsBLLMessage> rlsBLLError, string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            List<string> lsRecipients = new List<string>();
            string ccEmail = "";

            try
            {
                if (vstrSubject == "")
                {
                    // Uses the short clsBLLMessage constructor with a description and a type,
                    // creating a new message object per problem.
                    rlsBLLError.Add(new clsBLLMessage("No email subject specified.", clsEnum.enmMessageType.Error));
                }
                if (vstrBody == "")
                {
                    rlsBLLError.Add(new clsBLLMessage("No email body specified.", clsEnum.enmMessageType.Error));
                }
                if (blnReturn)
                {
                    objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany);
                    if (dtCompany.Rows.Count > 0)
                    {
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                        lsRecipients = vstrRecipient.Split(';').ToList();
                        foreach (var item in lsRecipients)
                        {

                            ccEmail = CleanEmail(item);

                            if (ccEmail != "")
                            {
                                // The loop does not stop at the first bad address, so every
                                // invalid part gets its own Warning naming the offending address.
                                if (!objValidate.ValidEmail(ccEmail))
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Invalid Email Address", "Company: " + drCompany.strCompanyName
                                        + " | Email: " + ccEmail, "The email address provided is invalid.", clsEnum.enmMessageType.Warning));
                                    blnReturn = false;
                                }
                            }
                        }
                    
                    
                            // Delivery runs only when every recipient part passed; a single
                            // invalid address blocks the whole send.
                            if (blnReturn)
                            {

                                if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                                {
                                    rlsBLLError.Add(new clsBLLMessage("No email delivery method specified.", clsEnum.enmMessageType.Warning));
                                    blnReturn = false;
                                }
                                else if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                                {
                                    if (vstrAttachmentLocation == "")
                                    {
                                        // This uses the plain SendEmailViaOutlook, which creates a
                                        // new Outlook Application object and splits the recipient
                                        // string itself into one To address and CC entries.
                                        if (!SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), ""))
                                        {
                                            rlsBLLError.Add(new clsBLLMessage("Unable to send via Outlook.", clsEnum.enmMessageType.Warning));
                                            blnReturn = false;
                                        }
                                    }
                                    else
                                    {
                                        if (!SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), vstrAttachmentLocation))
                                        {
                                            rlsBLLError.Add(new clsBLLMessage("Unable to send via Outlook.", clsEnum.enmMessageType.Warning));
                                            blnReturn = false;
                                        }
                                    }
                                }

                                else
                                {
                                    if (objValidate.ValidEmail(drCompany.strEmailSenderAddress))
                                    {
                                        if (vstrAttachmentLocation == "")
                                        {

                                            // The body already has <br/> in place of newlines, so
                                            // the extra replacement inside SendEmailViaSMTP finds
                                            // nothing left to change.
                                            SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName,
                 drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"),
                 drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, "");
                                        }
                                        else
                                        {
                                            SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName,
                   drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"),
                   drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                                        }
                                    }
                                    else
                                    {
                                        // Only the company name is shown as the location here, not
                                        // the rejected sender address.
                                        rlsBLLError.Add(new clsBLLMessage("Invalid Email Address", "Company: " + drCompany.strCompanyName,
                                            "The SMTP sender email address for this company is invalid.", clsEnum.enmMessageType.Warning));
                                        blnReturn = false;
                                    }
                                }
                            }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes only the space character; tabs and other whitespace stay, and a null argument
        /// would throw on the Replace call.
        /// </summary>
        private string CleanEmail(string strEmail){

                return  strEmail.Replace(" ", "");
            
        }

        /// <summary>
        /// Sends one message with any number of attachment paths. Unlike the single-attachment
        /// overload, it checks no subject or body and validates vstrRecipient as one whole string
        /// with ValidEmail rather than splitting on semicolons. It returns true when the message
        /// was handed on or when no company row exists, and false with messages added when a check
        /// fails or Outlook aborts.
        /// </summary>
        public bool SendEmail(int vlngPKCompany, string vstrSubject, string vstrBody, string vstrRecipient, ref List<clsBLLMessage> rlsBLLError, List<string> vlsAttachmentLocations)
        {

            bool blnReturn = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            clsBLLMessage objBLLMessage = new clsBLLMessage();

            // Collects messages in the shared GalneRen.Generic format from the Outlook overload,
            // so they can be converted to clsBLLMessage entries afterwards.
            List<GalneRen.Generic.clsMessage> lsMessage = new List<GalneRen.Generic.clsMessage>();
            try
            {
                objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany);
                if (dtCompany.Rows.Count > 0)
                {
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                    if (objValidate.ValidEmail(vstrRecipient))
                    {
                        if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.None)
                        {
                            objBLLMessage.MessageDescription = "No email delivery method specified.";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                            rlsBLLError.Add(objBLLMessage);
                            blnReturn = false;
                        }
                        else if (drCompany.lngEmailDeliveryMethodEnum == (int)clsEnum.enmEmailDeliveryMethod.Outlook)
                        {

                            // On a false return, whatever the Outlook call placed in lsMessage is
                            // converted and appended to rlsBLLError through
                            // ConvertSharedMessageToBLLMessage.
                            if (!SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "<br/>"), vlsAttachmentLocations, ref lsMessage))
                            {
                                objBLLMessage.ConvertSharedMessageToBLLMessage(lsMessage, ref rlsBLLError);
                                blnReturn = false;
                            }
                        }
                        else
                        {
                            if (objValidate.ValidEmail(drCompany.strEmailSenderAddress))
                            {
                                // Uses the list overload of SendEmailViaSMTP, which attaches each
                                // path in vlsAttachmentLocations in order.
                                SendEmailViaSMTP(drCompany.strEmailSmtpServer, drCompany.lngEmailSmtpPortNo, drCompany.strEmailLoginName,
                                                       drCompany.strEmailLoginPassword, drCompany.strEmailSenderName, vstrRecipient, vstrSubject, vstrBody.Replace(Environment.NewLine, "</br>"),
                                                       drCompany.strEmailSenderAddress, drCompany.blnEmailSmtpSSL, vlsAttachmentLocations);
                            }
                            else
                            {
                                objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName + " | Email: " + drCompany.strEmailSenderAddress;
                                objBLLMessage.MessageTitle = "Invalid Email Address";
                                objBLLMessage.MessageDescription = "The SMTP sender email address for this company is invalid.";
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                rlsBLLError.Add(objBLLMessage);
                                blnReturn = false;
                            }
                        }
                    }
                    else
                    {
                        // Reached when the whole recipient string fails ValidEmail; the location
                        // text is built from the company row's stored address.
                        objBLLMessage.MessageLocation = "Company: " + drCompany.strCompanyName + " | Email: " + drCompany.strEmailAddress;
                        objBLLMessage.MessageTitle = "Invalid Email Address";
                        objBLLMessage.MessageDescription = "The email address provided is invalid.";
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;

                        rlsBLLError.Add(objBLLMessage);
                        blnReturn = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        private bool SendEmailViaSMTP(string vstrSMTPServer, int vlngSMTPPortNo, string vstrSMTPLoginName, string vstrSMTPLoginPassword,
            string vstrSenderName, string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrEmailSenderAddress, bool vblnEmailSmtpSSL, string vstrAttachmentLocation = "")
        {
            SmtpClient SmtpServer = new SmtpClient();

            MailMessage email = new MailMessage();

            Attachment attachment = null;

            List<string> lsEmails = new List<string>();
            int intCount = 0;
            try
            {
                // Newlines become "<Br/>" because IsBodyHtml is set below, and an HTML body would
                // otherwise show the text as one line.
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");

                // Default Windows credentials are switched off so that the login name and password
                // from the company row are sent to the server.
                SmtpServer.UseDefaultCredentials = false;

                SmtpServer.Credentials = new System.Net.NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                SmtpServer.Port = vlngSMTPPortNo;

                SmtpServer.EnableSsl = vblnEmailSmtpSSL;

                SmtpServer.Host = vstrSMTPServer;


                email = new MailMessage();

                email.From = new MailAddress(vstrEmailSenderAddress, vstrSenderName);

                lsEmails = vstrRecipientEmail.Split(';').ToList();
                // Split always returns at least one element, so the first part is always added to
                // To even when it is empty.
                if (lsEmails.Count > 0)
                {
                    email.To.Add(lsEmails[0]);
                }
                if (lsEmails.Count > 1)
                {
                    // intCount counts from zero so that index 0, already placed in To, is not
                    // repeated as a CC.
                    foreach (var item in lsEmails)
                    {
                        if (intCount > 0)
                        {
                            if (item != "")
                            {
                                email.CC.Add(item);
                            }
                        }
                        intCount++;
                    }
                }

                email.Subject = vstrEmailSubject;
                email.IsBodyHtml = true;
                email.Body = vstrEmailBody;

                // Null or empty means no attachment; otherwise the file at that path is read and
                // attached.
                if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                {
                    attachment = new Attachment(vstrAttachmentLocation);
                    email.Attachments.Add(attachment);
                }

                SmtpServer.Send(email);

                // Disposing the MailMessage also disposes its attachments, releasing the file
                // handles; this line is reached only when Send succeeded.
                email.Dispose();
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Sends one HTML message with every path in vlsAttachmentLocation attached, using the same
        /// client, credential and sender setup as the single-attachment overload; it returns true
        /// after Send and throws on any failure.
        /// </summary>
        private bool SendEmailViaSMTP(string vstrSMTPServer, int vlngSMTPPortNo, string vstrSMTPLoginName, string vstrSMTPLoginPassword,
            string vstrSenderName, string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrEmailSenderAddress, bool vblnEmailSmtpSSL, List<string> vlsAttachmentLocation)
        {
            SmtpClient SmtpServer = new SmtpClient();

            MailMessage email = new MailMessage();

            Attachment attachment = null;


            List<string> lsEmails = new List<string>();
            try
            {
                // Same newline to "<Br/>" conversion as the single-attachment overload, needed
                // because the body is sent as HTML.
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");

                SmtpServer.UseDefaultCredentials = false;

                SmtpServer.Credentials = new System.Net.NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                SmtpServer.Port = vlngSMTPPortNo;

                SmtpServer.EnableSsl = vblnEmailSmtpSSL;

                SmtpServer.Host = vstrSMTPServer;


                email = new MailMessage();

                email.From = new MailAddress(vstrEmailSenderAddress, vstrSenderName);

                lsEmails = vstrRecipientEmail.Split(';').ToList();
                if (lsEmails.Count > 0)
                {
                    email.To.Add(lsEmails[0]);
                }
                if (lsEmails.Count > 1)
                {
                    foreach (var item in lsEmails)
                    {
                        if (item != "")
                        {
                            email.CC.Add(item);
                        }
                    }
                }

                email.Subject = vstrEmailSubject;
                email.IsBodyHtml = true;
                email.Body = vstrEmailBody;

                // Each path becomes its own Attachment in list order; an empty list sends no
                // attachments and a null list throws here.
                foreach (var item in vlsAttachmentLocation)
                {
                    attachment = new Attachment(item);
                    email.Attachments.Add(attachment);
                }
                SmtpServer.Send(email);

                // Disposing the message releases every attachment file opened by the loop above;
                // it runs only after a successful Send.
                email.Dispose();
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Sends through Outlook interop by creating a new Application object and one mail item.
        /// The first semicolon-separated part becomes To and each later non-empty part is added as
        /// a CC recipient and resolved. The body is set as HTML. It returns false only when the
        /// caught exception's message matches the abort text exactly; any other exception is
        /// rethrown and a completed send returns true.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;

            Microsoft.Office.Interop.Outlook.Application outlookApp = new Microsoft.Office.Interop.Outlook.Application();
            Microsoft.Office.Interop.Outlook.MailItem mailItem = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem) as Microsoft.Office.Interop.Outlook.MailItem;
            // The Recipients collection is taken once up front so that CC entries can be added to
            // it in the loop below.
            Microsoft.Office.Interop.Outlook.Recipients recipients = mailItem.Recipients;

            int intCount = 0;

            List<string> lsEmails = new List<string>();
            int intNoOfProcess = 0;
            string attachment = "";
            try
            {
                lsEmails = vstrRecipientEmail.Split(';').ToList();
                if (lsEmails.Count > 0)
                {
                    mailItem.To = lsEmails[0];
                }
                if (lsEmails.Count > 1)
                {

                    // As in the SMTP overload, intCount skips index 0 because that address has
                    // already been placed in To.
                    foreach (var item in lsEmails)
                    {
                        if (intCount > 0)
                        {
                            if (item != "")
                            {
                                Microsoft.Office.Interop.Outlook.Recipient ccEmail = recipients.Add(item);
                                // Each added recipient is switched from the default type to CC and
                                // then resolved by Outlook.
                                ccEmail.Type = (int)Microsoft.Office.Interop.Outlook.OlMailRecipientType.olCC;
                                ccEmail.Resolve();
                            }
                        }
                        intCount++;
                    }
                }
                mailItem.Subject = vstrEmailSubject;
                mailItem.HTMLBody = vstrEmailBody;
                mailItem.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML;

                if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                {

                    // olByValue attaches a copy of the file's contents; the two Type.Missing
                    // values leave position and display name to Outlook.
                    mailItem.Attachments.Add(vstrAttachmentLocation, Microsoft.Office.Interop.Outlook.OlAttachmentType.olByValue, Type.Missing, Type.Missing);
                }

                mailItem.Send();
            }
            catch (Exception ex)
            {
                // The abort is recognised by comparing the full exception message text, so only
                // that exact wording turns into a false return instead of an exception.
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// List-attachment Outlook send on a new Application object. The whole recipient string
        /// goes into To without splitting into CC, and each path is attached by value in list
        /// order. Returns false only on the exact abort message; any other exception is rethrown.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, List<string> vlsAttachmentLocation, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool blnReturn = true;

            Microsoft.Office.Interop.Outlook.Application outlookApp = new Microsoft.Office.Interop.Outlook.Application();
            Microsoft.Office.Interop.Outlook.MailItem mailItem = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem) as Microsoft.Office.Interop.Outlook.MailItem;
            Microsoft.Office.Interop.Outlook.Attachments attachments = mailItem.Attachments;

            int intCount = 0;

            string attachment = "";

            try
            {
                mailItem.Subject = vstrEmailSubject;
                mailItem.HTMLBody = vstrEmailBody;
                mailItem.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML;
                mailItem.To = vstrRecipientEmail;

                foreach (var item in vlsAttachmentLocation)
                {

                    // Attachments are added one by one through mailItem.Attachments; an empty list
                    // sends none and a null list throws into the catch below.
                    mailItem.Attachments.Add(item, Microsoft.Office.Interop.Outlook.OlAttachmentType.olByValue, Type.Missing, Type.Missing);
                }

                mailItem.Send();
            }
            catch (Exception ex)
            {
                // Same exact-message abort check as the other Outlook overloads; any other message
                // is rethrown.
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Sends through Outlook, reusing the running instance when an OUTLOOK process is found and
        /// creating a new Application otherwise. The whole recipient string goes into To, and a
        /// non-empty path is attached by value. It returns false only for the exact abort message
        /// and rethrows any other exception. SendEmailToCompanyContact calls this method.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;
            Microsoft.Office.Interop.Outlook.Application outlookApp;
            Microsoft.Office.Interop.Outlook.MailItem mailItem;
            Microsoft.Office.Interop.Outlook.Attachments attachments;
            Microsoft.Office.Interop.Outlook.Attachment attachment;

            int intCount = 0;

            string attach = "";
            try
            {
                
                    // GetProcessesByName matches the process name without its extension, so any
                    // running process named OUTLOOK counts.
                    Process[] outlookProcessList = Process.GetProcessesByName("OUTLOOK");
                    int intNoOfProcess = outlookProcessList.Length; // This is the number of outlook process to show in taskmgr
                    if (intNoOfProcess > 0)
                    {
                        // GetActiveObject fetches the already-registered Outlook instance; because
                        // of the as cast, an object of another type gives null, and CreateItem
                        // below then throws, which is rethrown because its message is not the
                        // abort text.
                        outlookApp = Marshal.GetActiveObject("Outlook.Application") as Microsoft.Office.Interop.Outlook.Application;
                    }
                    else
                    {
                        outlookApp = new Microsoft.Office.Interop.Outlook.Application();
                    }


                    mailItem = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem) as Microsoft.Office.Interop.Outlook.MailItem;

                    mailItem.Subject = vstrEmailSubject;
                    mailItem.HTMLBody = vstrEmailBody;
                    mailItem.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML;
                    // The recipient string goes into To unchanged, so any semicolon-separated list
                    // is left for Outlook to interpret.
                    mailItem.To=vstrRecipientEmail;

                    if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                    {

                        mailItem.Attachments.Add(vstrAttachmentLocation, Microsoft.Office.Interop.Outlook.OlAttachmentType.olByValue, Type.Missing, Type.Missing);
                    }

                    mailItem.Send();
            }
            catch (Exception ex)
            {
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// List-attachment form of the process-check send: it reuses a running Outlook instance
        /// when one is found, puts the whole recipient string into To, and attaches each path in
        /// order. It returns false on the exact abort message and rethrows any other exception.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail, string vstrEmailSubject, string vstrEmailBody, List<string> vlsAttachmentLocation)
        {
            bool blnReturn = true;
            Microsoft.Office.Interop.Outlook.Application outlookApp;
            Microsoft.Office.Interop.Outlook.MailItem mailItem;
            Microsoft.Office.Interop.Outlook.Attachments attachments;
            Microsoft.Office.Interop.Outlook.Attachment attachment;

            int intCount = 0;

            string attach = "";
            try
            {
                // Any running OUTLOOK process makes the method attach to the active instance
                // instead of creating a new one.
                Process[] outlookProcessList = Process.GetProcessesByName("OUTLOOK");
                int intNoOfProcess = outlookProcessList.Length; // This is the number of outlook process to show in taskmgr
                if (intNoOfProcess > 0)
                {
                    outlookApp = Marshal.GetActiveObject("Outlook.Application") as Microsoft.Office.Interop.Outlook.Application;
                }
                else
                {
                    outlookApp = new Microsoft.Office.Interop.Outlook.Application();
                }


                mailItem = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem) as Microsoft.Office.Interop.Outlook.MailItem;

                mailItem.Subject = vstrEmailSubject;
                mailItem.HTMLBody = vstrEmailBody;
                mailItem.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML;
                mailItem.To = vstrRecipientEmail;

                // Each path is attached by value in list order; an empty list sends no
                // attachments.
                foreach (var item in vlsAttachmentLocation)
                {
                    mailItem.Attachments.Add(item, Microsoft.Office.Interop.Outlook.OlAttachmentType.olByValue, Type.Missing, Type.Missing);
                }

                mailItem.Send();
            }
            catch (Exception ex)
            {
                if (ex.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Opens the PDF at vstrPDFLocation with PdfSharp, giving the same password both to open it
        /// and as the new user and owner password. It grants every listed permission and saves the
        /// result back to the same path. The method returns true or throws, so a wrong password for
        /// an already-protected file, or a missing file, reaches the caller as an exception.
        /// </summary>
        public bool PasswordProtectPDF(string vstrPDFLocation, string vstrPDFPassword)
        {
            bool blnReturn = true;

            try
            {

                PdfDocument pdfNew = PdfReader.Open(vstrPDFLocation, vstrPDFPassword);
                PdfSecuritySettings pdfSecuritySetting = pdfNew.SecuritySettings;



                // User and owner passwords are the same value, so anyone who can open the file
                // also holds owner rights.
                pdfSecuritySetting.UserPassword = vstrPDFPassword;
                pdfSecuritySetting.OwnerPassword = vstrPDFPassword;
                // Every permission is granted, so the password limits who can open the file, not
                // what they can do with it once it is open.
                pdfSecuritySetting.PermitAnnotations = true;
                pdfSecuritySetting.PermitAssembleDocument = true;
                pdfSecuritySetting.PermitExtractContent = true;
                pdfSecuritySetting.PermitFormsFill = true;
                pdfSecuritySetting.PermitFullQualityPrint = true;
                pdfSecuritySetting.PermitModifyDocument = true;
                pdfSecuritySetting.PermitPrint = true;

                // Saving to the source path overwrites the original file with the protected copy.
                pdfNew.Save(vstrPDFLocation);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        public bool GetEmailSubjectAndBody(bool vblnCompany, clsSelectionEmailReport vobjEmailReport, ref string rstrSubject, ref string rstrBody)
        {
            bool blnReturn = false;

            return blnReturn;
        }

        public bool ProcessEmailPlaceholders(bool vblnCompany, clsSelectionEmailReport vobjEmailReport, ref string rstrSubject, ref string rstrBody)
        {
            bool blnReturn = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;

           

            clsLUTitle objLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();
            dstLUTitle.tblLUTitleRow drLUTitle;

            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            
            string strPayFrequency = "";

            try
            {
                // The company is looked up from intFKCompany on the report selection, not from a
                // separate parameter, and only its first row is used.
                objCompany.GetCompanyRow(vobjEmailReport.intFKCompany, ref dtCompany);
                if (dtCompany.Rows.Count > 0)
                {
                    drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                    if (vblnCompany)
                    {
                        rstrSubject = rstrSubject.Replace("[@UserDisplayName]",vobjEmailReport.strUserDisplayName);
                        rstrBody = rstrBody.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);

                        rstrSubject = rstrSubject.Replace("[@CompanyName]", drCompany.strCompanyName);
                        rstrBody = rstrBody.Replace("[@CompanyName]", drCompany.strCompanyName);

                        // GetPayFrequencyShortByEnum fills strPayFrequency by reference; the
                        // description is that short form, a space and intStartPeriod, so a short
                        // form "W" with period 5 gives "W 5".
                        objLUPayFrequency.GetPayFrequencyShortByEnum(vobjEmailReport.enmPayFrequency, ref strPayFrequency);
                        rstrSubject = rstrSubject.Replace("[@PayPeriodDescription]", strPayFrequency+" " + vobjEmailReport.intStartPeriod);
                        rstrBody = rstrBody.Replace("[@PayPeriodDescription]", strPayFrequency + " " + vobjEmailReport.intStartPeriod);

                        rstrSubject = rstrSubject.Replace("[@TaxYear]", "2017-2018");
                        rstrBody = rstrBody.Replace("[@TaxYear]", "2017-2018");

                        rstrSubject = rstrSubject.Replace("[@ReportName]", vobjEmailReport.strReportName);
                        rstrBody = rstrBody.Replace("[@ReportName]", vobjEmailReport.strReportName);

                    }
                    else
                    {
                        // In employee mode the employee row is loaded from intPKEmployee, and
                        // every token is replaced only when that row exists.
                        objEmployee.GetEmployeeRow(vobjEmailReport.intPKEmployee, ref dtEmployee);
                        if (dtEmployee.Rows.Count > 0)
                        {
                            drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                            // [@Title] is replaced only when GetLUTitleRow returns true; otherwise
                            // the token is left in the subject and body as written.
                            if (objLUTitle.GetLUTitleRow(drEmployee.lngFKLUTitle, ref dtLUTitle))
                            {
                                drLUTitle = (dstLUTitle.tblLUTitleRow)dtLUTitle.Rows[0];
                                rstrSubject = rstrSubject.Replace("[@Title]",drLUTitle.strTitle);
                                rstrBody = rstrBody.Replace("[@Title]", drLUTitle.strTitle);
                            }
                            rstrSubject = rstrSubject.Replace("[@Forenames]", drEmployee.strForenames);
                            rstrBody = rstrBody.Replace("[@Forenames]", drEmployee.strForenames);

                            rstrSubject = rstrSubject.Replace("[@Surname]", drEmployee.strSurname);
                            rstrBody = rstrBody.Replace("[@Surname]", drEmployee.strSurname);

                            rstrSubject = rstrSubject.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);
                            rstrBody = rstrBody.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);

                            rstrSubject = rstrSubject.Replace("[@CompanyName]", drCompany.strCompanyName);
                            rstrBody = rstrBody.Replace("[@CompanyName]", drCompany.strCompanyName);

                            // Same pay period description as in company mode: the frequency short
                            // form, a space and the start period.
                            objLUPayFrequency.GetPayFrequencyShortByEnum(vobjEmailReport.enmPayFrequency, ref strPayFrequency);
                            rstrSubject = rstrSubject.Replace("[@PayPeriodDescription]", strPayFrequency + " " + vobjEmailReport.intStartPeriod);
                            rstrBody = rstrBody.Replace("[@PayPeriodDescription]", strPayFrequency + " " + vobjEmailReport.intStartPeriod);

                            rstrSubject = rstrSubject.Replace("[@TaxYear]", "2017-2018");
                            rstrBody = rstrBody.Replace("[@TaxYear]", "2017-2018");

                            rstrSubject = rstrSubject.Replace("[@ReportName]", vobjEmailReport.strReportName);
                            rstrBody = rstrBody.Replace("[@ReportName]", vobjEmailReport.strReportName);


                        }
                        else
                        {
                            // No employee row means no tokens are replaced at all, not even the
                            // company-level ones.
                            blnReturn = false;
                        }

                    }

                }
                else
                {
                    // No company row: both strings are returned exactly as passed in.
                    blnReturn = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
    }

}
