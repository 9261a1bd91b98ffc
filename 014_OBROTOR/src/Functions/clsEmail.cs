/*
 * Sends e-mail for a company by reading its row from the company table and routing each message
 * either through Outlook automation or through an SMTP client, based on the row's delivery method
 * number: 0 stops with a Critical message, 1 goes to Outlook and any other value goes to SMTP. The
 * public SendEmail and SendEmailToCompanyContact methods validate input, look up the company row
 * and collect warnings and errors into a caller-owned list of clsBLLMessage. The private SMTP
 * helpers and the public Outlook helpers do the actual delivery and report failure by returning
 * false or throwing. GetEmailSubjectAndBody reads the stored subject and message template for
 * either an employee or the company and passes them through ProcessEmailPlaceholders, which swaps
 * bracketed tokens for employee, company and report values. PasswordProtectPDF rewrites a PDF in
 * place with a password, and the static SendReportPassword sends a fixed notice carrying a
 * password through SendEmail.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Mail;
using Microsoft.Office.Interop.Outlook;
using System.Runtime.InteropServices;
using QUAVOLIX.Datasets.Standard;
using Exception = System.Exception;
using Attachment = Microsoft.Office.Interop.Outlook.Attachment;

namespace OBROTOR.Functions
{
    /// <summary>
    /// Holds no fields; every method creates its own company, employee, SMTP or Outlook objects, so
    /// calls share no state and need no particular order, and the subject and body produced by
    /// GetEmailSubjectAndBody can be passed straight to a SendEmail overload.
    /// </summary>
    public class clsEmail
    {
        /// <summary>
        /// Send an e-mail to the company's own e-mail address using the details hosted on the company table.
        /// If no subject or body are supplied we will just deliver without a subject or body.
        /// When the e-mail server is not set up we will generate an error.
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrSubject"></param>
        /// <param name="vstrBody"></param>
        /// <param name="rlsBLLError"></param>
        /// <param name="vstrAttachmentLocation"></param>
        /// <returns></returns>
        public bool SendEmailToCompanyContact(int vlngPKCompany,
            string vstrSubject,
            string vstrBody,
            ref List<OBROTOR.clsBLLMessage> rlsBLLError,
            string vstrAttachmentLocation = "")
        {
            // Starts true and is set false only by Critical failures; the subject and body
            // warnings below leave it true, so sending still goes ahead with an empty subject or
            // body.
            bool blnReturn = true;
            clsCompany lclsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable ldtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow lrowCompany;
            clsBLLMessage lobjMessage = new OBROTOR.clsBLLMessage();

            try
            {
                // 0.1 Validate
                if (vstrSubject == "")
                {
                    lobjMessage.MessageDescription = "No email subject specified.";
                    lobjMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(lobjMessage);
                }
                if (vstrBody == "")
                {
                    lobjMessage.MessageDescription = "No email body specified.";
                    lobjMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(lobjMessage);
                }

                // No check above sets blnReturn false, so this block always runs and the company
                // row is always looked up.
                if (blnReturn)
                {
                    // Fills ldtbCompany by reference; if no row comes back for vlngPKCompany,
                    // nothing is sent, no message is added and the method still returns true.
                    lclsCompany.GetCompanyRow(vlngPKCompany, ref ldtbCompany);
                    if (ldtbCompany.Rows.Count > 0)
                    {
                        lrowCompany = (dstCompany.tblCompanyRow)ldtbCompany.Rows[0];
                        // The recipient here is the company's own strEmailAddress, not a
                        // caller-supplied address; an empty value is Critical and stops before the
                        // delivery method is even read.
                        if (lrowCompany.strEmailAddress == "")
                        {
                            lobjMessage.MessageDescription = "No email recipient specified.";
                            lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(lobjMessage);
                            blnReturn = false;
                        }
                        else
                        {
                            // The delivery method number picks the route: 0 is treated as not
                            // configured, 1 sends through Outlook, and every other value, for
                            // example 2, falls through to the SMTP branch.
                            if (lrowCompany.lngEmailDeliveryMethodEnum == 0)
                            {
                                lobjMessage.MessageDescription = "No email delivery method specified.";
                                lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                                rlsBLLError.Add(lobjMessage);
                                blnReturn = false;
                            }
                            else if (lrowCompany.lngEmailDeliveryMethodEnum == 1)
                            {
                                //We will deliver via MS Outlook
                                if (vstrAttachmentLocation == "")
                                {
                                    //No attachment specified
                                    if (!this.SendEmailViaOutlookWithOutlookProcessCheck(lrowCompany.strEmailAddress, vstrSubject, vstrBody, ""))
                                    {
                                        // Reached only when the process-checking Outlook helper
                                        // returns false, which it does only for an E_ABORT
                                        // failure; any other Outlook error is thrown out of this
                                        // method instead. The body goes to Outlook without any
                                        // newline conversion in this method.
                                        lobjMessage.MessageDescription = "Unable to send via Outlook.";
                                        lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                                        rlsBLLError.Add(lobjMessage);
                                        blnReturn = false;
                                    }
                                }
                                else
                                {
                                    //Attachment is specified
                                    if (!this.SendEmailViaOutlookWithOutlookProcessCheck(lrowCompany.strEmailAddress, vstrSubject, vstrBody, vstrAttachmentLocation))
                                    {
                                        lobjMessage.MessageDescription = "Unable to send via Outlook.";
                                        lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                                        rlsBLLError.Add(lobjMessage);
                                        blnReturn = false;
                                    }
                                }
                            }
                            else
                            {
                                // We will deliver via SMTP 
                                if (vstrAttachmentLocation == "")
                                {
                                    // Sender address comes from strEmailSenderAddress and the
                                    // recipient from strEmailAddress, two separate columns. The
                                    // helper turns each Environment.NewLine into <Br/>, so on
                                    // Windows a body of "Line1\r\nLine2" arrives as
                                    // "Line1<Br/>Line2". It either returns true or throws, so SMTP
                                    // failures surface as exceptions and never as entries in
                                    // rlsBLLError.
                                    this.SendEmailViaSMTP(lrowCompany.strEmailSmtpServer,
                                        lrowCompany.lngEmailSmtpPortNo,
                                        lrowCompany.strEmailLoginName,
                                        lrowCompany.strEmailLoginPassword,
                                        lrowCompany.strEmailSenderName,
                                        lrowCompany.strEmailAddress,
                                        vstrSubject,
                                        vstrBody,
                                        lrowCompany.strEmailSenderAddress,
                                        lrowCompany.blnEmailSmtpSSL, "");
                                }
                                else
                                {
                                    // Same call with the attachment path; the helper attaches a
                                    // file only when the path is non-empty, so this branch and the
                                    // one above differ only in that last argument.
                                    this.SendEmailViaSMTP(lrowCompany.strEmailSmtpServer,
                                        lrowCompany.lngEmailSmtpPortNo,
                                        lrowCompany.strEmailLoginName,
                                        lrowCompany.strEmailLoginPassword,
                                        lrowCompany.strEmailSenderName,
                                        lrowCompany.strEmailAddress,
                                        vstrSubject,
                                        vstrBody,
                                        lrowCompany.strEmailSenderAddress,
                                        lrowCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception vobjException)
            {
                // Rethrows whatever the company lookup, Outlook or SmtpClient raised, so those
                // failures reach the caller as exceptions rather than as messages.
                throw vobjException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Send an e-mail using the details hosted on the company table.
        /// If no subject or body are supplied we will just deliver without a subject or body.
        /// When the e-mail server is not set up we will generate an error.
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrSubject"></param>
        /// <param name="vstrBody"></param>
        /// <param name="vstrRecipient"></param>
        /// <param name="vstrAttachmentLocation"></param>
        /// <returns></returns>
        public bool SendEmail(int vlngPKCompany,
            string vstrSubject,
            string vstrBody,
            string vstrRecipient,
            ref List<OBROTOR.clsBLLMessage> rlsBLLError,
            string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;
            clsCompany lclsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable ldtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow lrowCompany;
            clsBLLMessage lobjMessage = new OBROTOR.clsBLLMessage();

            try
            {
                // 0.1 Validate
                if (vstrSubject == "")
                {
                    lobjMessage.MessageDescription = "No email subject specified.";
                    lobjMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(lobjMessage);
                }
                // A null body passes this check but later fails on vstrBody.Replace in both the
                // Outlook and SMTP routes with a NullReferenceException.
                if (vstrBody == "")
                {
                    lobjMessage.MessageDescription = "No email body specified.";
                    lobjMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLError.Add(lobjMessage);
                }
                // Unlike subject and body, an empty recipient is Critical: blnReturn turns false,
                // so the company row is never read and nothing is sent.
                if (vstrRecipient == "")
                {
                    lobjMessage.MessageDescription = "No email recipient specified.";
                    lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                    rlsBLLError.Add(lobjMessage);
                    blnReturn = false;
                }

                if (blnReturn)
                {
                    // A missing company row leaves blnReturn true with no message added, so a true
                    // result does not by itself show that a mail went out.
                    lclsCompany.GetCompanyRow(vlngPKCompany, ref ldtbCompany);
                    if (ldtbCompany.Rows.Count > 0)
                    {
                        lrowCompany = (dstCompany.tblCompanyRow)ldtbCompany.Rows[0];
                        // Same routing as SendEmailToCompanyContact, but the mail goes to
                        // vstrRecipient and the company's own address is not checked.
                        if (lrowCompany.lngEmailDeliveryMethodEnum == 0)
                        {
                            lobjMessage.MessageDescription = "No email delivery method specified.";
                            lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                            rlsBLLError.Add(lobjMessage);
                            blnReturn = false;
                        }
                        else if (lrowCompany.lngEmailDeliveryMethodEnum == 1)
                        {
                            //We will deliver via MS Outlook
                            if (vstrAttachmentLocation == "")
                            {
                                //No attachment specified
                                if (!this.SendEmailViaOutlook(vstrRecipient, 
                                    vstrSubject, 
                                    vstrBody.Replace(Environment.NewLine, "<br/>"), ""))
                                {
                                    // This route uses SendEmailViaOutlook, which always creates an
                                    // Outlook Application object through COM, not the variant that
                                    // first looks for a running OUTLOOK process. Newlines were
                                    // turned into <br/> first because the body is set as HTMLBody,
                                    // where raw line breaks collapse to spaces.
                                    lobjMessage.MessageDescription = "Unable to send via Outlook.";
                                    lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(lobjMessage);
                                    blnReturn = false;
                                }
                            }
                            else
                            {
                                //Attachment is specified
                                if (!this.SendEmailViaOutlook(vstrRecipient, 
                                    vstrSubject, 
                                    vstrBody.Replace(Environment.NewLine, "<br/>"), vstrAttachmentLocation))
                                {
                                    lobjMessage.MessageDescription = "Unable to send via Outlook.";
                                    lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                                    rlsBLLError.Add(lobjMessage);
                                    blnReturn = false;
                                }
                            }
                        }
                        else
                        {
                            // We will deliver via SMTP 
                            if (vstrAttachmentLocation == "")
                            {
                                // Newlines are already converted to <br/> here, so the second
                                // Replace inside SendEmailViaSMTP finds none left; on Windows
                                // "A\r\nB" becomes "A<br/>B" here and stays that way.
                                this.SendEmailViaSMTP(lrowCompany.strEmailSmtpServer,
                                    lrowCompany.lngEmailSmtpPortNo,
                                    lrowCompany.strEmailLoginName,
                                    lrowCompany.strEmailLoginPassword,
                                    lrowCompany.strEmailSenderName,
                                    vstrRecipient,
                                    vstrSubject,
                                    vstrBody.Replace(Environment.NewLine, "<br/>"),
                                    lrowCompany.strEmailSenderAddress,
                                    lrowCompany.blnEmailSmtpSSL, "");
                            }
                            else
                            {
                                // The attachment path is passed through, and the helper builds a
                                // System.Net.Mail.Attachment from it, which opens the file, so a
                                // missing file throws out of SendEmail.
                                this.SendEmailViaSMTP(lrowCompany.strEmailSmtpServer,
                                    lrowCompany.lngEmailSmtpPortNo,
                                    lrowCompany.strEmailLoginName,
                                    lrowCompany.strEmailLoginPassword,
                                    lrowCompany.strEmailSenderName,
                                    vstrRecipient,
                                    vstrSubject,
                                    vstrBody.Replace(Environment.NewLine, "<br/>"),
                                    lrowCompany.strEmailSenderAddress,
                                    lrowCompany.blnEmailSmtpSSL, vstrAttachmentLocation);
                            }
                        }
                    }
                }
            }
            catch (Exception vobjException)
            {
                // As in the other public methods, exceptions are rethrown; only Critical
                // validation failures and Outlook aborts come back as false.
                throw vobjException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Send an e-mail with several attachments using the details hosted on the company table.
        /// When the e-mail server is not set up we will generate an error.
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vstrSubject"></param>
        /// <param name="vstrBody"></param>
        /// <param name="vstrRecipient"></param>
        /// <param name="vlsAttachmentLocations"></param>
        /// <returns></returns>
        public bool SendEmail(int vlngPKCompany,
            string vstrSubject,
            string vstrBody,
            string vstrRecipient,
            ref List<OBROTOR.clsBLLMessage> rlsBLLError,
            List<string> vlsAttachmentLocations)
        {
            bool blnReturn = true;
            clsCompany lclsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable ldtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow lrowCompany;
            clsBLLMessage lobjMessage = new OBROTOR.clsBLLMessage();
            // Passed by reference to the Outlook list overload; on failure its entries are
            // converted into clsBLLMessage items on rlsBLLError instead of a fixed "Unable to
            // send" text.
            List<DraleRix.Generic.clsMessage> llsError = new List<DraleRix.Generic.clsMessage>();

            try
            {
                // This overload makes no subject, body or recipient checks; only the company row
                // and its delivery method are validated before sending.
                lclsCompany.GetCompanyRow(vlngPKCompany, ref ldtbCompany);
                if (ldtbCompany.Rows.Count > 0)
                {
                    lrowCompany = (dstCompany.tblCompanyRow)ldtbCompany.Rows[0];
                    // 0 stops with a Critical message; 1 goes to Outlook with every file in
                    // vlsAttachmentLocations; any other value goes to SMTP. The SMTP branch
                    // converts newlines to </br>, a different tag from the <br/> used for Outlook.
                    // Its result is not checked, so SMTP errors arrive only as exceptions.
                    if (lrowCompany.lngEmailDeliveryMethodEnum == 0)
                    {
                        lobjMessage.MessageDescription = "No email delivery method specified.";
                        lobjMessage.MessageType = clsEnum.enmMessageType.Critical;
                        rlsBLLError.Add(lobjMessage);
                        blnReturn = false;
                    }
                    else if (lrowCompany.lngEmailDeliveryMethodEnum == 1)
                    {
                        //We will deliver via MS Outlook
                        if (!this.SendEmailViaOutlook(vstrRecipient,
                            vstrSubject,
                            vstrBody.Replace(Environment.NewLine, "<br/>"),
                            vlsAttachmentLocations,
                            ref llsError))
                        {
                            // ConvertSharedMessageToBLLMessage appends the converted entries to
                            // the caller's list through its ref argument, after which the method
                            // returns false.
                            lobjMessage.ConvertSharedMessageToBLLMessage(llsError,
                                ref rlsBLLError);
                            blnReturn = false;
                        }
                    }
                    else
                    {
                        // We will deliver via SMTP 
                        this.SendEmailViaSMTP(lrowCompany.strEmailSmtpServer,
                            lrowCompany.lngEmailSmtpPortNo,
                            lrowCompany.strEmailLoginName,
                            lrowCompany.strEmailLoginPassword,
                            lrowCompany.strEmailSenderName,
                            vstrRecipient,
                            vstrSubject,
                            vstrBody.Replace(Environment.NewLine, "</br>"),
                            lrowCompany.strEmailSenderAddress,
                            lrowCompany.blnEmailSmtpSSL, vlsAttachmentLocations);
                    }
                }
            }
            catch (Exception vobjException)
            {
                throw vobjException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Builds an HTML MailMessage and sends it synchronously with explicit credentials. It
        /// returns true once SmtpClient.Send completes and otherwise lets the exception propagate,
        /// so callers never see false.
        /// </summary>
        private bool SendEmailViaSMTP(string vstrSMTPServer, 
            int vlngSMTPPortNo,
            string vstrSMTPLoginName,
            string vstrSMTPLoginPassword,
            string vstrSenderName,
            string vstrRecipientEmail,
            string vstrEmailSubject,
            string vstrEmailBody,
            string vstrEmailSenderAddress,
            bool vblnEmailSmtpSSL,
            string vstrAttachmentLocation = "")
        {
            SmtpClient objSMTPClient = new SmtpClient();
            System.Net.Mail.MailMessage objMailMessage = new System.Net.Mail.MailMessage();
            System.Net.Mail.Attachment objAttachment = null;

            try
            {
                // Converts any remaining newlines to <Br/>; callers that already replaced them
                // leave nothing for this step, while SendEmailToCompanyContact depends on it.
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");
                // Default credentials are switched off so that the login name and password from
                // the company row are used instead of the Windows account's credentials, even when
                // both are empty strings.
                objSMTPClient.UseDefaultCredentials = false;
                objSMTPClient.Credentials = new System.Net.NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                objSMTPClient.Port = vlngSMTPPortNo;
                objSMTPClient.EnableSsl = vblnEmailSmtpSSL;
                objSMTPClient.Host = vstrSMTPServer;
                objMailMessage = new System.Net.Mail.MailMessage();
                // MailAddress validates the sender, so an empty or malformed strEmailSenderAddress
                // throws here before anything is sent; vstrSenderName becomes the display name.
                objMailMessage.From = new System.Net.Mail.MailAddress(vstrEmailSenderAddress, vstrSenderName);
                // To.Add parses the string, so a comma-separated list becomes several recipients
                // and an invalid address throws.
                objMailMessage.To.Add(vstrRecipientEmail);
                objMailMessage.Subject = vstrEmailSubject;
                // With IsBodyHtml set, mail clients render the <Br/> tags as line breaks instead
                // of showing them as text.
                objMailMessage.IsBodyHtml = true;
                objMailMessage.Body = vstrEmailBody;
                // A null or empty path means no attachment; otherwise the file is opened when the
                // Attachment is constructed, so a missing file throws before Send.
                if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                {
                    objAttachment = new System.Net.Mail.Attachment(vstrAttachmentLocation);
                    objMailMessage.Attachments.Add(objAttachment);
                }
                // Send blocks until the server accepts the message or an SmtpException is thrown,
                // and that exception is passed on by the catch below.
                objSMTPClient.Send(objMailMessage);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// Same as the single-file helper, except that every path in the list is attached in order;
        /// an empty list sends with no attachments and a null list throws at the foreach.
        /// </summary>
        private bool SendEmailViaSMTP(string vstrSMTPServer,
            int vlngSMTPPortNo,
            string vstrSMTPLoginName,
            string vstrSMTPLoginPassword,
            string vstrSenderName,
            string vstrRecipientEmail,
            string vstrEmailSubject,
            string vstrEmailBody,
            string vstrEmailSenderAddress,
            bool vblnEmailSmtpSSL,
            List<string> vlsAttachmentLocation)
        {
            SmtpClient objSMTPClient = new SmtpClient();
            System.Net.Mail.MailMessage objMailMessage = new System.Net.Mail.MailMessage();
            System.Net.Mail.Attachment objAttachment = null;

            try
            {
                vstrEmailBody = vstrEmailBody.Replace(Environment.NewLine, "<Br/>");
                objSMTPClient.UseDefaultCredentials = false;
                objSMTPClient.Credentials = new System.Net.NetworkCredential(vstrSMTPLoginName, vstrSMTPLoginPassword);
                objSMTPClient.Port = vlngSMTPPortNo;
                objSMTPClient.EnableSsl = vblnEmailSmtpSSL;
                objSMTPClient.Host = vstrSMTPServer;
                objMailMessage = new System.Net.Mail.MailMessage();
                objMailMessage.From = new System.Net.Mail.MailAddress(vstrEmailSenderAddress, vstrSenderName);
                objMailMessage.To.Add(vstrRecipientEmail);
                objMailMessage.Subject = vstrEmailSubject;
                objMailMessage.IsBodyHtml = true;
                objMailMessage.Body = vstrEmailBody;
                // Each path becomes its own Attachment; if any file is missing, the exception
                // stops the loop and nothing is sent.
                foreach (string vstrFileDataRow in vlsAttachmentLocation)
                {
                    objAttachment = new System.Net.Mail.Attachment(vstrFileDataRow);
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
        /// Creates an Outlook Application object through COM, fills an HTML mail item and calls
        /// Send. A false result means Outlook aborted the send, and every other failure is
        /// rethrown.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail, 
            string vstrEmailSubject,
            string vstrEmailBody,
            string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;
            // The Application and mail item are created before the try, so a failure to start
            // Outlook or create the item throws straight to the caller, bypassing the E_ABORT
            // check.
            Microsoft.Office.Interop.Outlook.Application objOutlook = new Microsoft.Office.Interop.Outlook.Application();
            MailItem objOutlookMail = (MailItem)(objOutlook.CreateItem(OlItemType.olMailItem));
            Attachments objOutlookAttachments;
            Attachment objOutlookAttachment;
            int attemptsCount = 0;
            string StrWarningPrompt = "";

            try
            {
                objOutlookMail.Subject = vstrEmailSubject;
                objOutlookMail.HTMLBody = vstrEmailBody;
                // The body is treated as HTML, so plain newlines in it do not show as line breaks
                // unless the caller has already converted them.
                objOutlookMail.BodyFormat = OlBodyFormat.olFormatHTML;
                objOutlookMail.To = vstrRecipientEmail;
                if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                {
                    // The file path is added with the olEmbeddeditem type, and Type.Missing leaves
                    // the position and display name to Outlook's defaults.
                    objOutlookMail.Attachments.Add(vstrAttachmentLocation, 
                        Microsoft.Office.Interop.Outlook.OlAttachmentType.olEmbeddeditem, 
                        Type.Missing, 
                        Type.Missing);
                }
                objOutlookMail.Send();
            }
            catch (Exception vobjException)
            {
                // E_ABORT is recognised by comparing the full exception message text, so only this
                // exact wording maps to false; any other message, including a differently worded
                // abort, is rethrown.
                if (vobjException.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw vobjException;
                }
            }
            return blnReturn;
        }



        /// <summary>
        /// List form of the Outlook helper: it attaches each path in turn and reports an abort
        /// through its return value.
        /// </summary>
        public bool SendEmailViaOutlook(string vstrRecipientEmail,
            string vstrEmailSubject,
            string vstrEmailBody,
            List<string> vlsAttachmentLocation,
            ref List<DraleRix.Generic.clsMessage> rlsMessage)
        {
            bool blnReturn = true;
            Microsoft.Office.Interop.Outlook.Application objOutlook = new Microsoft.Office.Interop.Outlook.Application();
            // As in the single-file version, the Outlook object and mail item are created outside
            // the try, so failures there skip the E_ABORT handling and reach the caller directly.
            MailItem objOutlookMail = (MailItem)(objOutlook.CreateItem(OlItemType.olMailItem));
            Attachments objOutlookAttachments = objOutlookMail.Attachments;
            Attachment objOutlookAttachment;
            string StrWarningPrompt = "";

            try
            {
                objOutlookMail.Subject = vstrEmailSubject;
                objOutlookMail.HTMLBody = vstrEmailBody;
                objOutlookMail.BodyFormat = OlBodyFormat.olFormatHTML;
                objOutlookMail.To = vstrRecipientEmail;
                // Files are attached in list order; a null list throws a NullReferenceException,
                // which does not carry the E_ABORT message and so is rethrown.
                foreach (string vstrFileDataRow in vlsAttachmentLocation)
                {
                    objOutlookMail.Attachments.Add(vstrFileDataRow,
                            OlAttachmentType.olEmbeddeditem,
                            Type.Missing,
                            Type.Missing);
                }
                objOutlookMail.Send();                
            }
            catch (Exception vobjException)
            {
                // Only the exact E_ABORT message text turns into false; everything else is
                // rethrown.
                if (vobjException.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw vobjException;
                }
            }
            return blnReturn;
        }

        /// <summary>
        /// Variant used by SendEmailToCompanyContact: it reuses a running Outlook when one exists
        /// and starts one otherwise, then sends the same way SendEmailViaOutlook does.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail,
            string vstrEmailSubject,
            string vstrEmailBody,
            string vstrAttachmentLocation = "")
        {
            bool blnReturn = true;
            Microsoft.Office.Interop.Outlook.Application objOutlook;
            MailItem objOutlookMail;
            Attachments objOutlookAttachments;            
            Attachment objOutlookAttachment;
            int attemptsCount = 0;
            string StrWarningPrompt = "";

            try
            {
                // Looks for processes named OUTLOOK, given without the .exe extension; any count
                // above zero is taken to mean Outlook is running.
                System.Diagnostics.Process[] Processlist = System.Diagnostics.Process.GetProcessesByName("OUTLOOK");
                // Marshal.GetActiveObject fetches the instance registered in the running object
                // table under the Outlook.Application ProgID. It throws if Outlook is running but
                // not yet registered, and inside this try that exception is rethrown because it is
                // not E_ABORT.
                if (Processlist.Length != 0)
                {
                    //Get running instance of MS Outlook object
                    objOutlook = Marshal.GetActiveObject("Outlook.Application") as Microsoft.Office.Interop.Outlook.Application;
                }
                else
                {
                    //Create new instance of MS Outlook object
                    objOutlook = new Microsoft.Office.Interop.Outlook.Application();
                }
                // Unlike SendEmailViaOutlook, creating the Outlook object and mail item happens
                // inside the try, so an E_ABORT raised at this point also returns false.
                objOutlookMail = (MailItem)(objOutlook.CreateItem(OlItemType.olMailItem));
                objOutlookMail.Subject = vstrEmailSubject;
                objOutlookMail.HTMLBody = vstrEmailBody;
                objOutlookMail.BodyFormat = OlBodyFormat.olFormatHTML;
                objOutlookMail.To = vstrRecipientEmail;
                if (!string.IsNullOrEmpty(vstrAttachmentLocation))
                {
                    objOutlookMail.Attachments.Add(vstrAttachmentLocation,
                        Microsoft.Office.Interop.Outlook.OlAttachmentType.olEmbeddeditem, 
                        Type.Missing, 
                        Type.Missing);
                }
                objOutlookMail.Send();
            }
            catch (Exception vobjException)
            {
                // As in the other Outlook helpers, only the exact E_ABORT message text turns into
                // false.
                if (vobjException.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw vobjException;
                }
            }
            return blnReturn;
        }

        /// <summary>
        /// List counterpart of the process-checking variant: every path in vlsAttachmentLocation is
        /// attached before Send, and only an E_ABORT message turns into false.
        /// </summary>
        public bool SendEmailViaOutlookWithOutlookProcessCheck(string vstrRecipientEmail,
            string vstrEmailSubject,
            string vstrEmailBody,
            List<string> vlsAttachmentLocation)
        {
            bool blnReturn = true;
            Microsoft.Office.Interop.Outlook.Application objOutlook;
            MailItem objOutlookMail;
            Attachments objOutlookAttachments;
            Attachment objOutlookAttachment;
            int attemptsCount = 0;
            string StrWarningPrompt = "";
            try
            {
                // Same running-process test as the single-file variant: a running OUTLOOK process
                // is reused through the running object table, and otherwise a new Application is
                // created.
                System.Diagnostics.Process[] Processlist = System.Diagnostics.Process.GetProcessesByName("OUTLOOK");
                if (Processlist.Length != 0)
                {
                    //Get running instance of MS Outlook object
                    objOutlook = Marshal.GetActiveObject("Outlook.Application") as Microsoft.Office.Interop.Outlook.Application;
                }
                else
                {
                    //Create new instance of MS Outlook object
                    objOutlook = new Microsoft.Office.Interop.Outlook.Application();
                }
                objOutlookMail = (MailItem)(objOutlook.CreateItem(OlItemType.olMailItem));
                objOutlookMail.Subject = vstrEmailSubject;
                objOutlookMail.HTMLBody = vstrEmailBody;
                objOutlookMail.BodyFormat = OlBodyFormat.olFormatHTML;
                objOutlookMail.To = vstrRecipientEmail;
                // An empty list sends the mail with no attachments; a null list throws here and is
                // rethrown.
                foreach (string vstrFileDataRow in vlsAttachmentLocation)
                {
                    objOutlookMail.Attachments.Add(vstrFileDataRow, 
                        OlAttachmentType.olEmbeddeditem, 
                        Type.Missing, 
                        Type.Missing);
                }
                objOutlookMail.Send();
            }
            catch (Exception vobjException)
            {
                // Any failure other than the exact E_ABORT message is passed back to the caller.
                if (vobjException.Message == "Operation aborted (Exception from HRESULT: 0x80004004 (E_ABORT))")
                {
                    blnReturn = false;
                }
                else
                {
                    throw vobjException;
                }
            }
            return blnReturn;
        }

        /// <summary>
        /// Encrypts a PDF in place: it opens the file, sets the same password as both user and
        /// owner password, grants every listed permission and saves over the original path. It
        /// returns true or throws; there is no path that returns false.
        /// </summary>
        public bool PasswordProtectPDF(string vstrPDFLocation,
            string vstrPDFPassword)
        {
            bool blnSuccess = true;

            try
            {
                // Open an existing document. Providing an unrequired password is ignored.
                PdfSharp.Pdf.PdfDocument document = PdfSharp.Pdf.IO.PdfReader.Open(vstrPDFLocation, vstrPDFPassword);

                // Setting passwords through SecuritySettings is what makes PdfSharp write the
                // document encrypted when it is saved.
                PdfSharp.Pdf.Security.PdfSecuritySettings securitySettings = document.SecuritySettings;

                // Because one value serves as both, anyone who opens the file with this password
                // also holds the owner rights.
                securitySettings.UserPassword = vstrPDFPassword;
                securitySettings.OwnerPassword = vstrPDFPassword;

                // Every permission is granted, so the password controls opening the file rather
                // than limiting what a reader may do with it.
                securitySettings.PermitAccessibilityExtractContent = true;
                securitySettings.PermitAnnotations = true;
                securitySettings.PermitAssembleDocument = true;
                securitySettings.PermitExtractContent = true;
                securitySettings.PermitFormsFill = true;
                securitySettings.PermitFullQualityPrint = true;
                securitySettings.PermitModifyDocument = true;
                securitySettings.PermitPrint = true;

                // Saving to vstrPDFLocation overwrites the source file with the encrypted copy.
                document.Save(vstrPDFLocation);
            }
            catch (Exception vobjException)
            {
                throw vobjException;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Get the email and subject from the database and replace any email message placeholders
        /// This message will then be posted to the email sending routine.
        /// </summary>
        /// <param name="vblnCompany"></param>
        /// <param name="vobjEmailReport"></param>
        /// <param name="rstrSubject"></param>
        /// <param name="rstrBody"></param>
        /// <returns></returns>
        public bool GetEmailSubjectAndBody(bool vblnCompany,
            DraleRix.Payroll.clsSelectionEmailReport vobjEmailReport,
            ref string rstrSubject,
            ref string rstrBody)
        {
            // Returns false only when the company row is missing. With vblnCompany false, the
            // employee template columns strEmailSubject and strEmailMessage are used; with true,
            // the company columns strCompanyEmailSubject and strCompanyEmailMessage are used.
            bool blnSuccess = true;
            clsCompany lclsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable ldtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow lrowCompany;
            string lstrSubject = "";
            // These start empty and are filled by ProcessEmailPlaceholders only when it finds its
            // rows. That call's result is not checked, so a missing employee gives the caller an
            // empty subject and body while this method still returns true.
            string lstrBody = "";

            try
            {
                // The company key comes from the report object rather than from a parameter, and
                // ProcessEmailPlaceholders reads the same row again to get the company name.
                lclsCompany.GetCompanyRow(vobjEmailReport.intFKCompany, ref ldtbCompany);
                if (ldtbCompany.Rows.Count > 0)
                {
                    lrowCompany = (dstCompany.tblCompanyRow)ldtbCompany.Rows[0];
                    if (!vblnCompany)
                    {
                        this.ProcessEmailPlaceholders(false, vobjEmailReport, lrowCompany.strEmailSubject, lrowCompany.strEmailMessage, ref lstrSubject, ref lstrBody);
                        rstrSubject = lstrSubject;
                        rstrBody = lstrBody;
                    }
                    else
                    {
                        this.ProcessEmailPlaceholders(true, vobjEmailReport, lrowCompany.strCompanyEmailSubject, lrowCompany.strCompanyEmailMessage, ref lstrSubject, ref lstrBody);
                        rstrSubject = lstrSubject;
                        rstrBody = lstrBody;
                    }
                }
                else
                {
                    // With no company row, rstrSubject and rstrBody keep whatever values the
                    // caller passed in.
                    blnSuccess = false;
                }
            }
            catch (Exception vobjException)
            {
                throw vobjException;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Place holders
        /// [@Title] - Employee's Title
        /// [@Forenames] - Employee's Forenames
        /// [@Surname] - Employee's Surname
        /// [@UserDisplayName] - User's Display Name
        /// [@CompanyName] - Name of Company sending the e-mail
        /// [@PayPeriodDescription] - e.g. Week 3
        /// [@TaxYear] - Tax Year e.g 2016-2017
        /// [@ReportName] - Name of report sent
        /// </summary>
        /// <param name="vblnCompany"></param>
        /// <param name="vobjEmailReport"></param>
        /// <param name="vstrSubject"></param>
        /// <param name="vstrBody"></param>
        /// <param name="rstrSubject"></param>
        /// <param name="rstrBody"></param>
        /// <returns></returns>
        private bool ProcessEmailPlaceholders(bool vblnCompany,
            DraleRix.Payroll.clsSelectionEmailReport vobjEmailReport,
            string vstrSubject,
            string vstrBody,
            ref string rstrSubject,
            ref string rstrBody)
        {
            // Returns false when the company row, or for an employee mail the employee row, is
            // missing, and then leaves rstrSubject and rstrBody unchanged. Tokens are swapped with
            // String.Replace, which is ordinal and case-sensitive, so "[@surname]" or "[@
            // Surname]" stays in the text.
            bool blnSuccess = true;
            clsCompany lclsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable ldtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow lrowCompany;
            clsEmployee lclsEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable ldtbEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow lrowEmployee;
            clsLUTitle lclsLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable ldtbLUTitle = new dstLUTitle.tblLUTitleDataTable();
            dstLUTitle.tblLUTitleRow lrowLUTitle;
            clsLUPayFrequency lclsLUPayFrequency = new clsLUPayFrequency();
            // Filled by GetPayFrequencyShortByEnum and joined with the start period to make the
            // [@PayPeriodDescription] text.
            string lstrPayFrequency = "";

            try
            {
                lclsCompany.GetCompanyRow(vobjEmailReport.intFKCompany, ref ldtbCompany);
                if (ldtbCompany.Rows.Count > 0)
                {
                    lrowCompany = (dstCompany.tblCompanyRow)ldtbCompany.Rows[0];

                    // The company branch skips the employee lookup, so [@Title], [@Forenames] and
                    // [@Surname] stay as literal text in company mails.
                    if (vblnCompany)
                    {
                        // The templates are copied into the ref outputs first and each Replace
                        // returns a new string, so vstrSubject and vstrBody themselves are never
                        // changed.
                        rstrSubject = vstrSubject;
                        rstrBody = vstrBody;

                        rstrSubject = rstrSubject.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);
                        rstrBody = rstrBody.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);

                        rstrSubject = rstrSubject.Replace("[@CompanyName]", lrowCompany.strCompanyName);
                        rstrBody = rstrBody.Replace("[@CompanyName]", lrowCompany.strCompanyName);

                        lclsLUPayFrequency.GetPayFrequencyShortByEnum(vobjEmailReport.enmPayFrequency, ref lstrPayFrequency);

                        // If GetPayFrequencyShortByEnum yields "Week" and intStartPeriod is 3, the
                        // token becomes "Week 3"; an empty frequency gives " 3" with a leading
                        // space.
                        rstrSubject = rstrSubject.Replace("[@PayPeriodDescription]", lstrPayFrequency + " " + vobjEmailReport.intStartPeriod);
                        rstrBody = rstrBody.Replace("[@PayPeriodDescription]", lstrPayFrequency + " " + vobjEmailReport.intStartPeriod);

                        // [@TaxYear] is replaced with a fixed literal rather than a value taken
                        // from vobjEmailReport.
                        rstrSubject = rstrSubject.Replace("[@TaxYear]", "2016-2017");
                        rstrBody = rstrBody.Replace("[@TaxYear]", "2016-2017");

                        rstrSubject = rstrSubject.Replace("[@ReportName]", vobjEmailReport.strReportName);
                        rstrBody = rstrBody.Replace("[@ReportName]", vobjEmailReport.strReportName);
                    }
                    else
                    {
                        // The employee key also comes from the report; a missing employee row
                        // leads to the false branch without touching rstrSubject or rstrBody.
                        lclsEmployee.GetEmployeeRow(vobjEmailReport.intPKEmployee, ref ldtbEmployee);
                        if (ldtbEmployee.Rows.Count > 0)
                        {
                            rstrSubject = vstrSubject;
                            rstrBody = vstrBody;

                            lrowEmployee = (dstEmployee.tblEmployeeRow)ldtbEmployee.Rows[0];
                            // The title is substituted only when GetLUTitleRow returns true for
                            // the employee's lngFKLUTitle, and the first returned row is taken as
                            // the title; otherwise [@Title] stays in the text.
                            if (lclsLUTitle.GetLUTitleRow(lrowEmployee.lngFKLUTitle, ref ldtbLUTitle))
                            {
                                lrowLUTitle = (dstLUTitle.tblLUTitleRow)ldtbLUTitle.Rows[0];
                                rstrSubject = rstrSubject.Replace("[@Title]", lrowLUTitle.strTitle);
                                rstrBody = rstrBody.Replace("[@Title]", lrowLUTitle.strTitle);
                            }
                            // Forenames and surname come straight from the employee row, replacing
                            // every occurrence of each token in both subject and body.
                            rstrSubject = rstrSubject.Replace("[@Forenames]", lrowEmployee.strForenames);
                            rstrBody = rstrBody.Replace("[@Forenames]", lrowEmployee.strForenames);

                            rstrSubject = rstrSubject.Replace("[@Surname]", lrowEmployee.strSurname);
                            rstrBody = rstrBody.Replace("[@Surname]", lrowEmployee.strSurname);

                            // The remaining tokens are replaced in the same order and from the
                            // same sources as in the company branch, so both branches produce the
                            // same text for them.
                            rstrSubject = rstrSubject.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);
                            rstrBody = rstrBody.Replace("[@UserDisplayName]", vobjEmailReport.strUserDisplayName);

                            rstrSubject = rstrSubject.Replace("[@CompanyName]", lrowCompany.strCompanyName);
                            rstrBody = rstrBody.Replace("[@CompanyName]", lrowCompany.strCompanyName);

                            lclsLUPayFrequency.GetPayFrequencyShortByEnum(vobjEmailReport.enmPayFrequency, ref lstrPayFrequency);

                            rstrSubject = rstrSubject.Replace("[@PayPeriodDescription]", lstrPayFrequency + " " + vobjEmailReport.intStartPeriod);
                            rstrBody = rstrBody.Replace("[@PayPeriodDescription]", lstrPayFrequency + " " + vobjEmailReport.intStartPeriod);

                            rstrSubject = rstrSubject.Replace("[@TaxYear]", "2016-2017");
                            rstrBody = rstrBody.Replace("[@TaxYear]", "2016-2017");

                            rstrSubject = rstrSubject.Replace("[@ReportName]", vobjEmailReport.strReportName);
                            rstrBody = rstrBody.Replace("[@ReportName]", vobjEmailReport.strReportName);
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception vobjException)
            {
                throw vobjException;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Static helper that builds a fixed notice, puts strPassword in place of {password} and
        /// sends it through the single-recipient SendEmail overload with no attachment; it returns
        /// whatever SendEmail returns.
        /// </summary>
        public static bool SendReportPassword(int lngPKCompany, string strEmailAddress, string strPassword,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            string strSubject = "";
            string strBody = "";
            clsEmail lobjEmail = new clsEmail();

            try
            {
                strSubject = "Accessing your payroll reports";

                // The body already holds <br/> tags and no Environment.NewLine, so the newline
                // conversion in SendEmail leaves it unchanged.
                strBody = "To ensure that your payroll reports are securely delivered to you a new password has been applied to your account. <br/> <br/> Your password for all future payroll reports will be {password}.";
                // Replace swaps every {password} occurrence, and the template holds exactly one.
                strBody = strBody.Replace("{password}", strPassword);

                //If this fails then there are no emails to collect with the password, so we allow the process to finish.
                blnSuccess = lobjEmail.SendEmail(lngPKCompany,
                    strSubject, strBody, strEmailAddress, 
                    ref rlsBLLMessage);

            }
            catch (Exception vobjException)
            {
                throw vobjException;
            }
            return blnSuccess;
        }

    }
}
