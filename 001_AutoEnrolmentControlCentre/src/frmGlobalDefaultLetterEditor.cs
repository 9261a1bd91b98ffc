/*
 * Lets a user edit four stored letter templates held as HTML in one default company row, and save
 * them back or revert them to built-in template strings. On load the row is fetched, the first
 * letter is converted from HTML to RTF for the rich text box, and the font size box and
 * placeholder list are filled. The letter buttons switch between the letters through
 * ChangeLetterSelection, which can save the letter still on screen before the next is loaded.
 * enmAutoEnrolmentLetterType, blnLetterEdited and blnLoading are shared state. They decide which
 * column a save writes, whether a switch asks to save first, and whether text changes count as
 * edits.
 */
using MarkupConverter;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX;
using NORMEVEX.Design;
using NORMEVEX.Message;
using GalneRen;
using GalneRen.Reports.Enums;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using static AutoEnrolmentControlCentre.Properties.Resources;

namespace AutoEnrolmentControlCentre
{
    public partial class frmGlobalDefaultLetterEditor : Form
    {
        /// <summary>
        /// The designer sets btnEnrolmentLetter's fore colour to black and the other letter buttons
        /// to grey, matching the starting letter type set in InitialiseControls.
        /// </summary>
        public frmGlobalDefaultLetterEditor()
        {
            InitializeComponent();
        }

        #region RTF Config

        /// <summary>
        /// Names the letter shown in txtLetter. SaveLetters uses it to pick the row column to
        /// write, and btnGetStagingDate_Click uses it to pick the built-in template to load.
        /// </summary>
        AutoEnrolmentLetterType enmAutoEnrolmentLetterType { get; set; }

        #region Templates

        /// <summary>
        /// Built-in HTML templates, one per letter type, used only by btnGetStagingDate_Click.
        /// Bracketed words such as [CompanyName] are kept as literal text in the markup, the same
        /// kind of text btnAddPlaceholder_Click inserts.
        /// </summary>
        string strAutoEnrolmentLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you</SPAN></SPAN></P><P /><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. We therefore enrolled you or will enrol you on [EnrolmentDate] into our pension scheme in this pay period because you met all of the following criteria:</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can opt out of the pension scheme if you want to, but if you stay in you will have your own personal pension when you retire. Your pension will belong to you, even if you leave us in the future. Both you and we will pay contributions into it every pay period, and the government will also contribute through tax relief.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>The enclosed information will tell you everything you need to know about automatic enrolment. You will also receive a starter pack of information from the pension scheme. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:segoe;margin:0 0 0 0;""><SPAN STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;""><SPAN>Yours sincerely,</SPAN></SPAN></P><P /></DIV>";

        string strAutoEnrolmentInsert = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN STYLE=""font-family:Segoe UI;font-weight:bold;font-size:16;""><SPAN>Your workplace pension questions answered </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Why have I been put into a pension scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- All employers now have to put their workers into a pension scheme if they earn over [AutoEnrolmentTriggerAnnual] per year, are aged 22 or over and are under state pension age. This is the law, because the government wants to get more people to have another income in addition to the state pension when they retire.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I don't want to join the scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you don't want to join the scheme, you need to ask to leave it. You can choose to leave the scheme in the one month period starting on either the date of this letter or the date you were put in, whichever is the latest. You do this by completing the form available from our pension provider, [PensionProviderName] and following their instructions.</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will need to sign the form, or if you send it electronically it will need to include confirmation that you are submitting it personally. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- The pension provider will also be able to tell you when the one month period started, if you aren't sure. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you leave the scheme during this period any money you have already paid into your pension will be refunded and you won't have become a member of the scheme on this occasion. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you want to stop paying into your pension after the end of this one month period you can. The money you have already put in may be refunded but this will depend on the pension scheme we are using and how long you have been paying into it.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I ask to leave the scheme but then change my mind in the future?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can ask to rejoin the scheme by contacting us in writing by sending a letter which has to be signed by you. Or if you send it electronically, it has to contain the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you earn more than £[AutoEnrolmentTriggerWeekly] a week (£[AutoEnrolmentTriggerMonthly] a month) we will pay into the pension scheme as well. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can only re-join once in any 12 month period.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I ask to leave the scheme, what happens after that?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- Anyone who asks to leave, or stops paying into, the scheme will be put back into it at a later date (usually every three years if they meet certain criteria). This is because your circumstances may have changed and it may be the right time for you to start saving. We will contact you when this happens and you can ask to leave the scheme.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I want to stay in the scheme do I have to pay in? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will pay in [AutoEnrolmentEEPercentage]% of your earnings each pay period. This will be taken directly from your pay and may include tax relief from the government. We will also pay in [AutoEnrolmentERPercentage]% of your earnings each pay period. Therefore, the total amount put into your pension pot will be 2% of your earnings.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Will this amount change? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- As the money you pay in is a percentage of your pay, the amounts will automatically go up or down if your earnings do. Also, we are going to increase the percentage being paid into your pension over the next few years in line with the government's minimum standards. From 6 April 2018 you will pay 3% of your earnings each pay period and we will pay 2%. And then from 6 April 2019, you will pay 5% and we will pay 3%.</SPAN></SPAN></P></DIV>";

        /// <summary>
        /// The non-enrolment built-in template is the only one of the four that puts a criterion
        /// inside a UL/LI list, so its converted RTF contains list formatting.
        /// </summary>
        string strNonAutoEnrolmentLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><UL STYLE=""margin:0 0 0 0;padding:0 0 0 0;""><LI STYLE=""margin:0 0 0 24;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P></LI></UL><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Because you did not meet these criteria, you have not become a member of the scheme automatically, but you can ask to join it if you want to. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you do join, each month you will put money into the pension directly from your pay and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), the minimum amount you will put into the scheme each pay period will be 1% of your earnings. If you earn over £[AutoEnrolmentLowerThresholdWeekly] when you ask to join, we will also contribute to the pension scheme on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week we are not obliged to contribute to the scheme as well. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you want to join the pension scheme, tell us in writing by sending a letter which has to be signed by you. Or if you send it electronically, please include the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' In the future if you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month) or turn 22, and you have not joined the scheme, we will automatically enrol you and tell you we have done this. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>";

        string strPostponementLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you meet these criteria on [DeferralDate] you will be automatically enrolled into our workplace pension scheme. We will write to you again if this happens. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can join the scheme before this date if you wish (see How to join below). If you don't meet the criteria, you won't become a member of the scheme automatically but if in the future you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month), or turn 22, we will enrol you into the scheme and let you know. If you don't meet the criteria you can also ask to join the scheme now or in the future. If you ask to join you will put money into the pension each month directly from your pay, and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), when you ask to join, the minimum amount you will put into the scheme will be 1% of your earnings. We will also contribute to the pension on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week when you ask to join we are not obliged to contribute. </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>How to join</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To join the scheme, now or in the future, tell us in writing by sending a letter which has to be signed by you. Or if you send us an email, please include the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>";

        #endregion Templates

        /// <summary>
        /// Replaced with a new instance each time an exception is shown, so it holds no state
        /// between errors.
        /// </summary>
        private clsMessage objMessage { get; set; }

        /// <summary>
        /// Created in InitialiseControls; DisplayNotification needs it, so it must exist before any
        /// save is attempted.
        /// </summary>
        private clsNotificationPanel objNotificationPanel { get; set; }

        #endregion RTF Config

        #region Data

        /// <summary>
        /// The single company row loaded in GetAutoEnrolmentLetterTemplates. Each letter is a
        /// string column read when a letter is opened and written by SaveLetters before the row is
        /// saved.
        /// </summary>
        private dstDefaultCompany.tblDefaultCompanyRow drDefaultCompany { get; set; }

        /// <summary>
        /// Stays true through Load and becomes false only in OnShown. Until then, setting
        /// txtLetter.Rtf and cboFontSize.Text while populating the form is not treated as an edit.
        /// </summary>
        private bool blnLoading = true;

        /// <summary>
        /// Set by TextChanged and by the formatting buttons, and cleared after each save or letter
        /// switch. ChangeLetterSelection asks about saving only when it is true.
        /// </summary>
        private bool blnLetterEdited = false;

        #endregion Data

        #region Events

        /// <summary>
        /// Shown is raised after Load has finished and the form has first been displayed. Clearing
        /// blnLoading here is what turns on edit tracking and the font size and placeholder
        /// handlers.
        /// </summary>
        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);

            blnLoading = false;
        }

        #endregion Events

        #region Events

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// The shape shared by the four letter buttons: offer to save the current letter, load the
        /// chosen column as RTF, record the new type, then clear the edit flag.
        /// </summary>
        private void btnEnrolmentLetter_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();

            // Must run before txtLetter and the type are changed: a save chosen in the prompt uses
            // enmAutoEnrolmentLetterType and txtLetter, which still hold the previous letter at
            // this point.
            if (ChangeLetterSelection((Button)sender))
            {
            }
            else
            {
                
            }
            // Unlike the other letters, the collapse is done on the RTF text. Each run of \par,
            // newline, \par, newline, \f1 becomes \par, newline, \f1, matching only where the
            // converter's line endings equal Environment.NewLine. SaveLetters makes the reverse
            // change.
            txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(drDefaultCompany.strAutoEnrolmentLetter).Replace(@"\par" + Environment.NewLine + @"\par" + Environment.NewLine + @"\f1", @"\par" + Environment.NewLine + @"\f1");
            enmAutoEnrolmentLetterType = AutoEnrolmentLetterType.AutoEnrolmentLetter;
            // Setting Rtf above raises TextChanged, which sets blnLetterEdited once the form has
            // been shown, so it is cleared here after the new letter is in place.
            blnLetterEdited = false;
        }

        /// <summary>
        /// Returns true when nothing was edited or the user chose No. Only a Yes answer whose save
        /// fails returns false. In every case the clicked button is highlighted and the edit flag
        /// is cleared, so declined edits are dropped.
        /// </summary>
        private bool ChangeLetterSelection(Button btnSender)
        {
            bool blnSuccesfulSave = true;

            if (blnLetterEdited)
            {
                DialogResult drResult = MessageBox.Show("Letter changes not saved. Update now?", "Save changes", MessageBoxButtons.YesNo);

                if (drResult == DialogResult.Yes)
                {
                    // Saves the letter still shown, under the type not yet changed by the caller.
                    blnSuccesfulSave = SaveLetters();
                }
            }

            // Greys all four letter buttons, then blackens the clicked one.
            setMenuButtonsGrey(btnSender);

            blnLetterEdited = false;

            return blnSuccesfulSave;
        }

        /// <summary>
        /// Converts the editor's RTF back to HTML into the column named by
        /// enmAutoEnrolmentLetterType, then writes the whole row. Messages from the save go into
        /// lsBLLMessage, the list the notification panel later shows. Any exception is displayed
        /// and turns the result into false.
        /// </summary>
        private bool SaveLetters()
        {
            bool blnSuccessfulSave = true;
            int intChangesMade = 0;

            clsDefaultCompany clsDefaultCompany = new clsDefaultCompany();
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();

            try
            {
                // A type matching no case writes no column, but the row is still passed to
                // SaveRow.
                switch (enmAutoEnrolmentLetterType)
                {
                    case AutoEnrolmentLetterType.AutoEnrolmentLetter:
                        // Before conversion, each \par, newline, \f1 gets a second \par, newline
                        // inserted. This adds an empty paragraph where load had collapsed a pair;
                        // for example, "\par" + NewLine + "\f1" becomes "\par" + NewLine + "\par"
                        // + NewLine + "\f1".
                        drDefaultCompany.strAutoEnrolmentLetter = markupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace(@"\par" + Environment.NewLine + @"\f1", @"\par" + Environment.NewLine + @"\par" + Environment.NewLine + @"\f1"));
                        break;
                    case AutoEnrolmentLetterType.AutoEnrolmentInsert:
                        drDefaultCompany.strAutoEnrolmentInsert = markupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace(@"\par" + Environment.NewLine + @"\f1", @"\par" + Environment.NewLine + @"\par" + Environment.NewLine + @"\f1"));
                        break;
                    case AutoEnrolmentLetterType.NonEnrolmentLetter:
                        drDefaultCompany.strNonEnrolmentLetter = markupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace(@"\par" + Environment.NewLine + @"\f1", @"\par" + Environment.NewLine + @"\par" + Environment.NewLine + @"\f1"));
                        break;
                    case AutoEnrolmentLetterType.PostponementLetter:
                        drDefaultCompany.strPostponementLetter = markupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace(@"\par" + Environment.NewLine + @"\f1", @"\par" + Environment.NewLine + @"\par" + Environment.NewLine + @"\f1"));
                        break;
                }

                // intChangesMade is filled by SaveRow but not read afterwards; lsBLLMessage is
                // shared with DisplayNotification.
                blnSuccessfulSave = clsDefaultCompany.SaveRow(drDefaultCompany, ref intChangesMade, ref lsBLLMessage); ;
            }
            catch (Exception ex)
            {
                blnSuccessfulSave = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }

            return blnSuccessfulSave;
        }

        /// <summary>
        /// Same flow as btnEnrolmentLetter_Click, except the blank-paragraph collapse is done on
        /// the stored HTML.
        /// </summary>
        private void btnEnrolmentInsert_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();


            if (ChangeLetterSelection((Button)sender))
            {
            }
            else
            {
                
            }
            // Replace works left to right without overlap. Two consecutive "<P />" become one,
            // three become two and four become two, so longer blank runs are only partly
            // collapsed.
            txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(drDefaultCompany.strAutoEnrolmentInsert.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = AutoEnrolmentLetterType.AutoEnrolmentInsert;
            blnLetterEdited = false;
        }

        /// <summary>
        /// Same flow as btnEnrolmentInsert_Click, for the non-enrolment column.
        /// </summary>
        private void btnNonEnrolment_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();

            if (ChangeLetterSelection((Button)sender))
            {
            }
            else
            {
                
            }
            // Collapses "<P /><P />" pairs in the stored HTML before conversion, as the insert and
            // postponement letters do.
            txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(drDefaultCompany.strNonEnrolmentLetter.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = AutoEnrolmentLetterType.NonEnrolmentLetter;
            blnLetterEdited = false;
        }

        /// <summary>
        /// Same flow as btnEnrolmentInsert_Click, for the postponement column.
        /// </summary>
        private void btnPostponement_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();

            if (ChangeLetterSelection((Button)sender))
            {
                
            }
            else
            {
                
            }
            // Collapses "<P /><P />" pairs, then loads the postponement column as RTF.
            txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(drDefaultCompany.strPostponementLetter.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = AutoEnrolmentLetterType.PostponementLetter;
            blnLetterEdited = false;
        }

        /// <summary>
        /// "#aaaaaa" is the same grey (170, 170, 170) the designer gives unselected letter buttons,
        /// so switching letters matches the initial look.
        /// </summary>
        private void setMenuButtonsGrey(Button btnCurrent)
        {
            btnEnrolmentLetter.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnEnrolmentInsert.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnNonEnrolment.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnPostponement.ForeColor = ColorTranslator.FromHtml("#aaaaaa");

            // Set after the loop-free resets above, so the clicked button ends black even though
            // it was greyed with the others.
            btnCurrent.ForeColor = ColorTranslator.FromHtml("#000000");
        }

        /// <summary>
        /// The order matters: the notification panel and starting type must exist before data
        /// loads, and PopulateControls needs drDefaultCompany, so a failed load closes the form
        /// before it runs.
        /// </summary>
        private void frmGlobalDefaultLetterEditor_Load(object sender, EventArgs e)
        {
            InitialiseControls();
            setFormDesign();
            // The failure has already been shown to the user inside
            // GetAutoEnrolmentLetterTemplates, so the form just closes.
            if (!GetAutoEnrolmentLetterTemplates())
            {
                this.Close();
                return;
            }
            PopulateControls();
        }

        #endregion Events

        #region Methods

        private void InitialiseControls()
        {
            // The panel wraps the hidden notification controls built in the designer; the form is
            // passed in as well.
            objNotificationPanel = new clsNotificationPanel(ref pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, this);
            enmAutoEnrolmentLetterType = AutoEnrolmentLetterType.AutoEnrolmentLetter;
        }

        private void setFormDesign()
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        /// <summary>
        /// Fills a typed table through clsDefaultCompany and keeps only the first row. A row count
        /// of zero makes dt[0] throw, which the catch turns into a shown error and a false result.
        /// </summary>
        private bool GetAutoEnrolmentLetterTemplates()
        {
            bool blnSuccessfulDataLoad = true;

            dstDefaultCompany.tblDefaultCompanyDataTable dt = new dstDefaultCompany.tblDefaultCompanyDataTable();

            clsDefaultCompany clsDefaultCompany = new clsDefaultCompany();

            try
            {
                // A false return skips taking a row, and drDefaultCompany stays unset.
                blnSuccessfulDataLoad = clsDefaultCompany.GetDefaultCompanyRows(ref dt);

                if (blnSuccessfulDataLoad)
                {
                    // Any rows after the first are ignored.
                    drDefaultCompany = dt[0];
                }
            }
            catch (Exception ex)
            {
                blnSuccessfulDataLoad = false;
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }

            return blnSuccessfulDataLoad;
        }

        /// <summary>
        /// Runs from Load while blnLoading is still true, so neither the Rtf change nor the font
        /// size text counts as an edit or applies a font.
        /// </summary>
        private void PopulateControls()
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();
            // The first letter is collapsed at the HTML level here, unlike
            // btnEnrolmentLetter_Click, which collapses it in the RTF.
            txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(drDefaultCompany.strAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
            // Shows the caret's font size after loading, for example 12 becomes "12pt", which
            // matches an item in the list.
            cboFontSize.Text = GetCurrentFontSize() + "pt";

            PopulatePlaceholders();
        }

        #region Changes Made
        /// <summary>
        /// Fires for every text change, including setting Rtf when a letter is loaded, so loaders
        /// clear the flag again afterwards.
        /// </summary>
        private void txtLetter_TextChanged(object sender, EventArgs e)
        {
            if (!blnLoading)
            {
                blnLetterEdited = true;
            }
        }

        /// <summary>
        /// Saves only the letter on screen. The flag is cleared only on success, so a later switch
        /// will still ask to save after a failure.
        /// </summary>
        private void btnSaveChanges_Click(object sender, EventArgs e)
        {
            if (SaveLetters())
            {
                DisplayNotification("Changes updated successfully.", clsEnum.enmMessageType.Success);
                // Cleared after the notification is shown, so later switches do not prompt.
                blnLetterEdited = false;
            }
            else
            {
                DisplayNotification("Error updating letters.", clsEnum.enmMessageType.Error);
            }
        }
        #endregion 

        #region Notification

        /// <summary>
        /// Filled by SaveRow in SaveLetters and passed by reference to the notification panel,
        /// which is what the user sees after a save.
        /// </summary>
        List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

        /// <summary>
        /// The panel is given lsBLLMessage, which holds the messages from the last SaveRow call.
        /// </summary>
        private void DisplayNotification(string vstrDescription, clsEnum.enmMessageType venmMessageType)
        {
            objNotificationPanel.Show(vstrDescription, ref lsBLLMessage);
        }

        /// <summary>
        /// Hides the panel directly; lsBLLMessage keeps its contents until the next save.
        /// </summary>
        private void lnkNotificationClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            pnlNotification.Visible = false;
        }

        #endregion // Notification

        #region Text Editor

        /// <summary>
        /// Bold, Italic and Regular share one pattern. Style the selection, move the caret to the
        /// selection's end with nothing selected, then reset the typing font to the control's base
        /// font so new text is plain.
        /// </summary>
        private void btnBold_Click(object sender, EventArgs e)
        {
            // The new font is built from the control's base font, not the selection's, so the
            // selection also takes the base family and size. For example, 14pt text made bold
            // becomes 12pt Segoe UI bold.
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Bold);
            // Collapsing to the end of the selection keeps the styled text unselected, so the next
            // SelectionFont assignment affects only the caret.
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            // Set directly because the edit is a formatting change rather than a typed one.
            blnLetterEdited = true;
        }

        private void btnItalic_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Italic);
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }

        private void btnUnderline_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Underline);
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }

        /// <summary>
        /// Same pattern as Bold; FontStyle.Regular removes bold, italic and underline from the
        /// selection.
        /// </summary>
        private void btnRegular_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Regular);
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }


        /// <summary>
        /// Left, Centre and Right share one pattern: align the paragraphs the selection touches,
        /// collapse the selection to its end, and reset the typing font.
        /// </summary>
        private void btnLeftAlign_Click(object sender, EventArgs e)
        {
            // Alignment applies to whole paragraphs, so a selection inside one line changes that
            // entire paragraph.
            txtLetter.SelectionAlignment = HorizontalAlignment.Left;
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }

        private void btnCentreAlign_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionAlignment = HorizontalAlignment.Center;
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }

        private void btnRightAlign_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionAlignment = HorizontalAlignment.Right;
            txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
            txtLetter.SelectionLength = 0;
            txtLetter.SelectionFont = txtLetter.Font;
            blnLetterEdited = true;
        }

        /// <summary>
        /// Reacts only when the chosen item changes, and only after the form is shown, so the size
        /// set by PopulateControls is not applied to the text.
        /// </summary>
        private void cboFontSize_SelectedIndexChanged(object sender, EventArgs e)
        {

            if (!blnLoading)
            {
                // Matches the list items exactly. Text matching no case changes no font, but the
                // caret still moves and the letter is still flagged as edited.
                switch (cboFontSize.Text)
                {
                    case "8pt":
                        // Each case uses the base font's family with Regular style, so a bold
                        // selection loses its bold when resized. For example, "16pt" gives
                        // 16-point text in the base family.
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 8, GraphicsUnit.Point);
                        break;
                    case "9pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 9, GraphicsUnit.Point);
                        break;
                    case "10pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 10, GraphicsUnit.Point);
                        break;
                    case "11pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 11, GraphicsUnit.Point);
                        break;
                    case "12pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 12, GraphicsUnit.Point);
                        break;
                    case "14pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 14, GraphicsUnit.Point);
                        break;
                    case "16pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 16, GraphicsUnit.Point);
                        break;
                    case "18pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 18, GraphicsUnit.Point);
                        break;
                    case "20pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.Name, 20, GraphicsUnit.Point);
                        break;
                }
                // As with the style buttons, this leaves the resized text unselected and makes
                // later typing use the base font.
                txtLetter.SelectionStart = (txtLetter.SelectionStart) + (txtLetter.SelectionLength);
                txtLetter.SelectionLength = 0;
                txtLetter.SelectionFont = txtLetter.Font;
                blnLetterEdited = true;
            }
        }

        /// <summary>
        /// Convert.ToInt32 rounds to the nearest whole point, with halves going to the even number:
        /// 11.5 gives 12 and 10.5 gives 10. A value between list items shows text that matches no
        /// item.
        /// </summary>
        private int GetCurrentFontSize()
        {
            return Convert.ToInt32(txtLetter.SelectionFont.SizeInPoints);
        }

        /// <summary>
        /// Hands cboPlaceholder to clsComboBox to fill. Any exception is shown, and the combo keeps
        /// whatever items it already had.
        /// </summary>
        private void PopulatePlaceholders()
        {
            clsComboBox clsComboBox = new clsComboBox();

            try
            {
                clsComboBox.cboControl = cboPlaceholder;
                clsComboBox.PopulateAutoEnrolmentLetterPlaceholders(clsComboBox);
            }
            catch (Exception ex)
            {
                objMessage = new clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }

        /// <summary>
        /// Inserts the combo's current text as plain text after the selection, without replacing
        /// what is selected; empty combo text inserts nothing.
        /// </summary>
        private void btnAddPlaceholder_Click(object sender, EventArgs e)
        {
            if (!blnLoading)
            {
                // Moving the caret to the selection's end first is what keeps SelectedText from
                // overwriting the selected text.
                txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
                txtLetter.SelectionLength = 0;
                // The insert raises TextChanged, which marks the letter as edited.
                txtLetter.SelectedText = cboPlaceholder.Text;
            }
        }

        #endregion Text Editor

        #region Staging Date

        /// <summary>
        /// Replaces the editor's content with the built-in template for the current letter type,
        /// collapsing "&lt;P /&gt;&lt;P /&gt;" pairs first. Nothing is saved until Save Changes;
        /// the Rtf change raises TextChanged, so a later switch will ask to save.
        /// </summary>
        private void btnGetStagingDate_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter markupConverter = new MarkupConverter.MarkupConverter();

            // A type matching no case leaves the editor unchanged.
            switch (enmAutoEnrolmentLetterType)
            {
                case AutoEnrolmentLetterType.AutoEnrolmentLetter:
                    // Uses the class's template string, not the stored column, so the user's saved
                    // wording is overwritten only if they then save.
                    txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(strAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
                    break;
                case AutoEnrolmentLetterType.AutoEnrolmentInsert:
                    txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(strAutoEnrolmentInsert.Replace("<P /><P />", "<P />"));
                    break;
                case AutoEnrolmentLetterType.NonEnrolmentLetter:
                    txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(strNonAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
                    break;
                case AutoEnrolmentLetterType.PostponementLetter:
                    txtLetter.Rtf = markupConverter.ConvertHtmlToRtf(strPostponementLetter.Replace("<P /><P />", "<P />"));
                    break;
            }
        }

        #endregion

        /// <summary>
        /// Opens the help page through clsWeb; no form state is read or changed.
        /// </summary>
        private void btnHelp_Click(object sender, EventArgs e)
        {
            clsWeb.DisplayWebPage("http://www.helpdesk.example/knowledgebase/employee-auto-enrolment-letter-template-editor/");
        }
        #endregion Methods
    }
}
