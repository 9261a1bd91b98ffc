/*
 * Lets a user edit one company's four auto-enrolment letter templates in a rich text box and save
 * them back to the company's data row. On load, the form fetches the company row by key and shows
 * the enrolment letter. Each menu button then converts a stored HTML template to RTF for editing,
 * and saving converts the RTF back to HTML into the column that matches the current letter type.
 * Three fields are shared state: blnLoading suppresses edit tracking until the form is shown,
 * blnLetterEdited drives the save prompt when switching letters, and enmAutoEnrolmentLetterType
 * decides where a save goes. Formatting buttons restyle the selection, and a revert button reloads
 * the built-in HTML defaults held in this class.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using QTACPL = NORMEVEX;
using QTACBLL = BRASAVEL;
using QTACDAL = DORVAVO;
using QTACDS_Standard = DORVAVO.Datasets.Standard;
using QTACDS_Standard_dstCompany = DORVAVO.Datasets.Standard.dstCompany;
using TALMEVIKReports = GalneRen.Reports;

namespace AutoEnrolmentControlCentre
{
    public partial class frmCompanyLetterEditor : Form
    {
        #region Declarations

        /// <summary>
        /// True from construction until OnShown, so TextChanged and font-size events raised while
        /// the form loads its first letter are not treated as user edits.
        /// </summary>
        bool blnLoading = true;
        /// <summary>
        /// Set by any text change after loading and by each formatting button;
        /// ChangeLetterSelection reads it to decide whether to offer a save before another letter
        /// replaces the editor content.
        /// </summary>
        bool blnLetterEdited = false;
        /// <summary>
        /// Filled by SaveRow during a save and handed by reference to the notification panel, so
        /// the messages shown are the ones gathered by the last save.
        /// </summary>
        private List<QTACBLL.clsBLLMessage> lsBLLMessage = new List<QTACBLL.clsBLLMessage>();

        /// <summary>
        /// Built-in HTML defaults for the four letter types, used only by the revert button;
        /// bracketed tokens such as [CompanyName] stay in the text as placeholders. This one holds
        /// the enrolment letter.
        /// </summary>
        string strAutoEnrolmentLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you</SPAN></SPAN></P><P /><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. We therefore enrolled you or will enrol you on [EnrolmentDate] into our pension scheme in this pay period because you met all of the following criteria:</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can opt out of the pension scheme if you want to, but if you stay in you will have your own personal pension when you retire. Your pension will belong to you, even if you leave us in the future. Both you and we will pay contributions into it every pay period, and the government will also contribute through tax relief.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>The enclosed information will tell you everything you need to know about automatic enrolment. You will also receive a starter pack of information from the pension scheme. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:segoe;margin:0 0 0 0;""><SPAN STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;""><SPAN>Yours sincerely,</SPAN></SPAN></P><P /></DIV>";

        /// <summary>
        /// Built-in default for the insert that accompanies the enrolment letter.
        /// </summary>
        string strAutoEnrolmentInsert = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN STYLE=""font-family:Segoe UI;font-weight:bold;font-size:16;""><SPAN>Your workplace pension questions answered </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Why have I been put into a pension scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- All employers now have to put their workers into a pension scheme if they earn over [AutoEnrolmentTriggerAnnual] per year, are aged 22 or over and are under state pension age. This is the law, because the government wants to get more people to have another income in addition to the state pension when they retire.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I don't want to join the scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you don't want to join the scheme, you need to ask to leave it. You can choose to leave the scheme in the one month period starting on either the date of this letter or the date you were put in, whichever is the latest. You do this by completing the form available from our pension provider, [PensionProviderName] and following their instructions.</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will need to sign the form, or if you send it electronically it will need to include confirmation that you are submitting it personally. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- The pension provider will also be able to tell you when the one month period started, if you aren't sure. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you leave the scheme during this period any money you have already paid into your pension will be refunded and you won't have become a member of the scheme on this occasion. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you want to stop paying into your pension after the end of this one month period you can. The money you have already put in may be refunded but this will depend on the pension scheme we are using and how long you have been paying into it.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I ask to leave the scheme but then change my mind in the future?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can ask to rejoin the scheme by contacting us in writing by sending a letter which has to be signed by you. Or if you send it electronically, it has to contain the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you earn more than £[AutoEnrolmentTriggerWeekly] a week (£[AutoEnrolmentTriggerMonthly] a month) we will pay into the pension scheme as well. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can only re-join once in any 12 month period.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I ask to leave the scheme, what happens after that?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- Anyone who asks to leave, or stops paying into, the scheme will be put back into it at a later date (usually every three years if they meet certain criteria). This is because your circumstances may have changed and it may be the right time for you to start saving. We will contact you when this happens and you can ask to leave the scheme.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I want to stay in the scheme do I have to pay in? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will pay in [AutoEnrolmentEEPercentage]% of your earnings each pay period. This will be taken directly from your pay and may include tax relief from the government. We will also pay in [AutoEnrolmentERPercentage]% of your earnings each pay period. Therefore, the total amount put into your pension pot will be 2% of your earnings.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Will this amount change? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- As the money you pay in is a percentage of your pay, the amounts will automatically go up or down if your earnings do. Also, we are going to increase the percentage being paid into your pension over the next few years in line with the government's minimum standards. From 6 April 2018 you will pay 3% of your earnings each pay period and we will pay 2%. And then from 6 April 2019, you will pay 5% and we will pay 3%.</SPAN></SPAN></P></DIV>";

        /// <summary>
        /// Built-in default for the non-enrolment letter.
        /// </summary>
        string strNonAutoEnrolmentLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><UL STYLE=""margin:0 0 0 0;padding:0 0 0 0;""><LI STYLE=""margin:0 0 0 24;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P></LI></UL><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Because you did not meet these criteria, you have not become a member of the scheme automatically, but you can ask to join it if you want to. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you do join, each month you will put money into the pension directly from your pay and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), the minimum amount you will put into the scheme each pay period will be 1% of your earnings. If you earn over £[AutoEnrolmentLowerThresholdWeekly] when you ask to join, we will also contribute to the pension scheme on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week we are not obliged to contribute to the scheme as well. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you want to join the pension scheme, tell us in writing by sending a letter which has to be signed by you. Or if you send it electronically, please include the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' In the future if you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month) or turn 22, and you have not joined the scheme, we will automatically enrol you and tell you we have done this. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>";

        /// <summary>
        /// Built-in default for the postponement letter.
        /// </summary>
        string strPostponementLetter = @"<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[CompanyName]'s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you meet these criteria on [DeferralDate] you will be automatically enrolled into our workplace pension scheme. We will write to you again if this happens. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can join the scheme before this date if you wish (see How to join below). If you don't meet the criteria, you won't become a member of the scheme automatically but if in the future you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month), or turn 22, we will enrol you into the scheme and let you know. If you don't meet the criteria you can also ask to join the scheme now or in the future. If you ask to join you will put money into the pension each month directly from your pay, and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), when you ask to join, the minimum amount you will put into the scheme will be 1% of your earnings. We will also contribute to the pension on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week when you ask to join we are not obliged to contribute. </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>How to join</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To join the scheme, now or in the future, tell us in writing by sending a letter which has to be signed by you. Or if you send us an email, please include the phrase, 'I confirm I personally submitted this notice to join a workplace pension scheme.' </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>";
        #endregion

        #region Properties

        /// <summary>
        /// Identifies which letter is currently in txtLetter; SaveLetters writes to the column it
        /// names and the revert button restores the matching default, so it must change together
        /// with the editor content.
        /// </summary>
        private TALMEVIKReports.Enums.AutoEnrolmentLetterType enmAutoEnrolmentLetterType { get; set; }

        /// <summary>
        /// Created fresh in each catch block to show an exception dialog.
        /// </summary>
        private QTACPL.Message.clsMessage objMessage { get; set; }

        /// <summary>
        /// Wraps pnlNotification and its labels; it is built in InitialiseControls, so
        /// DisplayNotification can only work once Load has run.
        /// </summary>
        private QTACPL.clsNotificationPanel objNotificationPanel { get; set; }

        /// <summary>
        /// Company row loaded in GetAutoEnrolmentLetterTemplates; it holds the stored HTML for all
        /// four letters and is the row passed to SaveRow. It is null until Load fetches it.
        /// </summary>
        private QTACDS_Standard_dstCompany.tblCompanyRow drCompany { get; set; }

        /// <summary>
        /// Primary key of the company whose templates are edited, supplied by the caller.
        /// </summary>
        private int mlngPKCompany { get; set; }

        #endregion

        #region Constructors

        /// <summary>
        /// Only records the key; the company data is fetched later in the Load handler.
        /// </summary>
        public frmCompanyLetterEditor(int vlngPKCompany)
        {
            InitializeComponent();
            mlngPKCompany = vlngPKCompany;
        }

        #endregion

        #region Events

        /// <summary>
        /// Runs after Load has populated the editor, so clearing the flag here means only changes
        /// made after the form appears count as edits.
        /// </summary>
        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            blnLoading = false;
        }

        #endregion

        #region Events

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Switches the editor to the stored enrolment letter. The other three letters collapse
        /// doubled empty paragraphs in the HTML before conversion; this one instead collapses the
        /// doubled paragraph break in the converted RTF, turning \par\r\n\par\r\n\f1 into
        /// \par\r\n\f1. SaveLetters applies the opposite replacement.
        /// </summary>
        private void btnEnrolmentLetter_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            // The prompt and the save happen inside ChangeLetterSelection. Both branches are
            // empty, so the new letter loads whatever it returns, and unsaved edits are dropped if
            // the user answered No.
            if (ChangeLetterSelection((Button)sender))
            {
                //State has changed
            }
            else
            {
                //Do not change
            }

            // Assigning Rtf raises TextChanged, which marks the letter edited once loading is
            // over; the flag is cleared two lines below so that merely opening a letter does not
            // trigger the save prompt.
            txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(drCompany.strAutoEnrolmentLetter).Replace("\\par\r\n\\par\r\n\\f1", "\\par\r\n\\f1");
            enmAutoEnrolmentLetterType = TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentLetter;
            blnLetterEdited = false;
        }

        /// <summary>
        /// Called before a different letter replaces the editor content. If the current letter was
        /// edited, the user is asked to save it: Yes saves and returns the save result, while No
        /// returns true and the edits are lost. In every case the clicked button is highlighted and
        /// the edit flag cleared.
        /// </summary>
        private bool ChangeLetterSelection(Button btnSender)
        {
            bool blnStateChanged = true;

            if (blnLetterEdited) //Letter has been edited
            {
                var result = System.Windows.Forms.MessageBox.Show("Letter changes not saved. Update now?", "Save changes", MessageBoxButtons.YesNo);
                if (result == System.Windows.Forms.DialogResult.Yes) //User wants to save changes
                {
                    blnStateChanged = SaveLetters(); //Save changes
                }
            }

            //Update Menu button controls
            setMenuButtonsGrey(btnSender); //Change menu button colours
            blnLetterEdited = false;

            return blnStateChanged;
        }

        /// <summary>
        /// Converts the editor RTF back to HTML, stores it in the drCompany column picked by
        /// enmAutoEnrolmentLetterType, and saves the row through the business layer. Returns false
        /// if SaveRow reports failure or anything throws; exceptions are shown in a dialog rather
        /// than rethrown.
        /// </summary>
        private bool SaveLetters()
        {
            bool blnSuccess = true;
            int intReturnCode = 0;

            QTACBLL.clsCompany objCompany = new QTACBLL.clsCompany();
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            try
            {
                //Assign letter text to data table row
                switch (enmAutoEnrolmentLetterType)
                {
                    case TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentLetter:
                        // Reverses the load-time collapse before conversion: every \par\r\n\f1
                        // becomes \par\r\n\par\r\n\f1, whether or not it was collapsed on load.
                        // The other three cases apply the same replacement to their own columns.
                        drCompany.strAutoEnrolmentLetter = objMarkupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace("\\par\r\n\\f1", "\\par\r\n\\par\r\n\\f1"));
                        break;
                    case TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentInsert:
                        drCompany.strAutoEnrolmentInsert = objMarkupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace("\\par\r\n\\f1", "\\par\r\n\\par\r\n\\f1"));
                        break;
                    case TALMEVIKReports.Enums.AutoEnrolmentLetterType.NonEnrolmentLetter:
                        drCompany.strNonEnrolmentLetter = objMarkupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace("\\par\r\n\\f1", "\\par\r\n\\par\r\n\\f1"));
                        break;
                    case TALMEVIKReports.Enums.AutoEnrolmentLetterType.PostponementLetter:
                        drCompany.strPostponementLetter = objMarkupConverter.ConvertRtfToHtml(txtLetter.Rtf.Replace("\\par\r\n\\f1", "\\par\r\n\\par\r\n\\f1"));
                        break;
                }

                // The whole row is passed, carrying all four letter columns; intReturnCode and
                // lsBLLMessage receive the business layer's outcome and messages.
                blnSuccess = objCompany.SaveRow(drCompany, ref intReturnCode, ref lsBLLMessage);

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                objMessage = new QTACPL.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Switches to the stored insert. Doubled empty paragraphs are collapsed before conversion:
        /// String.Replace scans left to right without overlap, so &lt;P /&gt;&lt;P /&gt;&lt;P /&gt;
        /// becomes &lt;P /&gt;&lt;P /&gt;, and four in a row become two.
        /// </summary>
        private void btnEnrolmentInsert_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            if (ChangeLetterSelection((Button)sender))
            {
                //State has changed
            }
            else
            {
                //Do not change
            }
            txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(drCompany.strAutoEnrolmentInsert.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentInsert;
            blnLetterEdited = false;

        }

        /// <summary>
        /// Same sequence as the insert button, reading the non-enrolment letter column.
        /// </summary>
        private void btnNonEnrolment_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            if (ChangeLetterSelection((Button)sender))
            {
                //State has changed
            }
            else
            {
                //Do not change
            }

            txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(drCompany.strNonEnrolmentLetter.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = TALMEVIKReports.Enums.AutoEnrolmentLetterType.NonEnrolmentLetter;
            blnLetterEdited = false;
        }

        /// <summary>
        /// Same sequence, reading the postponement letter column.
        /// </summary>
        private void btnPostponement_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            if(ChangeLetterSelection((Button)sender))
            {
                //State has changed
            }
            else
            {
                //Do not change
            }

            txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(drCompany.strPostponementLetter.Replace("<P /><P />", "<P />"));
            enmAutoEnrolmentLetterType = TALMEVIKReports.Enums.AutoEnrolmentLetterType.PostponementLetter;
            blnLetterEdited = false;
        }

        /// <summary>
        /// Greys all four letter buttons, then sets the clicked one to black to mark the current
        /// letter; the designer starts with the enrolment letter button black to match the letter
        /// shown on load.
        /// </summary>
        private void setMenuButtonsGrey(Button btnCurrent)
        {
            //Change menu buttons colour to grey
            btnEnrolmentLetter.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnEnrolmentInsert.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnNonEnrolment.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnPostponement.ForeColor = ColorTranslator.FromHtml("#aaaaaa");
            btnCurrent.ForeColor = ColorTranslator.FromHtml("#000000");
        }

        /// <summary>
        /// The order matters: the notification panel and default letter type are set first, and
        /// drCompany must be fetched before PopulateControls reads it. If fetching fails, the form
        /// closes at once without populating.
        /// </summary>
        private void frmGlobalDefaultLetterEditor_Load(object sender, EventArgs e)
        {
            InitialiseControls();
            setFormDesign();
            if (!GetAutoEnrolmentLetterTemplates())
            {
                this.Close();
                return;
            }
            PopulateControls();
        }

        #endregion

        #region Methods

        #region frmCompanyLetterEditor_Load methods

        private void InitialiseControls()
        {
            // Passes the panel by reference together with its labels and this form; the resulting
            // object is what DisplayNotification shows messages through.
            objNotificationPanel = new QTACPL.clsNotificationPanel(ref pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, this);
            // Matches the enrolment letter that PopulateControls loads first.
            enmAutoEnrolmentLetterType = TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentLetter;

        }

        private void setFormDesign()
        {
            // Applies the shared form styling through the presentation-layer design helper.
            QTACPL.Design.clsDesign objDesign = new QTACPL.Design.clsDesign();
            objDesign.SetFormDesign(this);
        }

        /// <summary>
        /// Fetches the company row for mlngPKCompany into a typed table and keeps the first row as
        /// drCompany. Returns false on a reported failure or an exception. If the call succeeds but
        /// the table is empty, indexing row 0 throws, and the catch turns that into false with an
        /// error dialog.
        /// </summary>
        private bool GetAutoEnrolmentLetterTemplates()
        {
            bool blnSuccess = true;
            QTACDS_Standard.dstCompany.tblCompanyDataTable tblData = new QTACDS_Standard.dstCompany.tblCompanyDataTable();
            QTACBLL.clsCompany objCompany = new QTACBLL.clsCompany();

            try
            {
                blnSuccess = objCompany.GetCompanyRow(mlngPKCompany, ref tblData);
                if (blnSuccess)
                {
                    drCompany = tblData[0];
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                objMessage = new QTACPL.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
    

            return blnSuccess;
        }

        /// <summary>
        /// Loads the stored enrolment letter into the editor, shows the font size at the selection
        /// in cboFontSize, and fills the placeholder list. Runs while blnLoading is still true, so
        /// none of this counts as an edit.
        /// </summary>
        private void PopulateControls()
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(drCompany.strAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
            // GetCurrentFontSize rounds fractional sizes, so 14.67pt shows as 15pt, which is not
            // among the listed sizes. Since blnLoading is true, any selection change this raises
            // is ignored by cboFontSize_SelectedIndexChanged.
            this.cboFontSize.Text = GetCurrentFontSize().ToString() + "pt";
            PopulatePlaceholders();
        }

        #endregion

        /// <summary>
        /// Every change after the form is shown, typed or programmatic, sets the flag; handlers
        /// that load text on purpose clear it again afterwards.
        /// </summary>
        private void txtLetter_TextChanged(object sender, EventArgs e)
        {
            if(!blnLoading)
            {
                blnLetterEdited = true;
            }
        }

        /// <summary>
        /// On success the edit flag is cleared so switching letters no longer prompts; on failure
        /// it stays set, so the user is asked again at the next switch.
        /// </summary>
        private void btnSaveChanges_Click(object sender, EventArgs e)
        {
            if(SaveLetters())
            {
                DisplayNotification("Changes updated successfully.", QTACBLL.clsEnum.enmMessageType.Information);
                blnLetterEdited = false;
            }
            else
            {
                DisplayNotification("Error updating letters.", QTACBLL.clsEnum.enmMessageType.Error);
            }
        }

        /// <summary>
        /// Shows the text through the notification panel together with the messages gathered by the
        /// last save.
        /// </summary>
        private void DisplayNotification(string vstrDescription, QTACBLL.clsEnum.enmMessageType venmMessageType)
        {
            objNotificationPanel.Show(vstrDescription, ref lsBLLMessage);
        }

        private void lnkNotificationClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            pnlNotification.Visible = false;
        }

        /// <summary>
        /// Applies bold using the editor's base font rather than the selection's own, so the
        /// selected text also takes that base family and size. The caret then moves to the end of
        /// the selection: a selection starting at 10 with length 5 leaves the caret at 15 with
        /// nothing selected. The base font is restored there so text typed next is not bold.
        /// </summary>
        private void btnBold_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Bold);

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Same steps as bold, with italic; styles are replaced rather than combined, so bold text
        /// becomes italic only.
        /// </summary>
        private void btnItalic_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Italic);

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Same steps as bold, with underline.
        /// </summary>
        private void btnUnderline_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Underline);

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Same steps with a regular style, which clears bold, italic and underline from the
        /// selection.
        /// </summary>
        private void btnRegular_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionFont = new Font(txtLetter.Font, FontStyle.Regular);

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Sets alignment for the paragraphs the selection touches, then collapses the selection to
        /// its end and resets the typing font, as the style buttons do.
        /// </summary>
        private void btnLeftAlign_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionAlignment = HorizontalAlignment.Left;

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Centre alignment, with the same steps.
        /// </summary>
        private void btnCentreAlign_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionAlignment = HorizontalAlignment.Center;

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Right alignment, with the same steps.
        /// </summary>
        private void btnRightAlign_Click(object sender, EventArgs e)
        {
            txtLetter.SelectionAlignment = HorizontalAlignment.Right;

            txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
            txtLetter.SelectionLength = 0;

            txtLetter.SelectionFont = txtLetter.Font;

            blnLetterEdited = true;
        }

        /// <summary>
        /// Ignored while loading. Otherwise the chosen size is applied to the selection in the
        /// editor's base family with a regular style, so bold or italic in the selection is lost.
        /// Text that matches no case leaves the selection's font unchanged, but the caret is still
        /// collapsed and the letter still marked edited.
        /// </summary>
        private void cboFontSize_SelectedIndexChanged(object sender, EventArgs e)
        {
            if(!blnLoading)
            {
                // The displayed text, not the index, picks the size, so the nine listed items map
                // to whole-point sizes from 8 to 20.
                switch (cboFontSize.Text)
                {
                    case "8pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 8);
                        break;
                    case "9pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 9);
                        break;
                    case "10pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 10);
                        break;
                    case "11pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 11);
                        break;
                    case "12pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 12);
                        break;
                    case "14pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 14);
                        break;
                    case "16pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 16);
                        break;
                    case "18pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 18);
                        break;
                    case "20pt":
                        txtLetter.SelectionFont = new Font(txtLetter.Font.FontFamily, 20);
                        break;
                }

                txtLetter.SelectionStart = txtLetter.SelectionStart + txtLetter.SelectionLength;
                txtLetter.SelectionLength = 0;

                txtLetter.SelectionFont = txtLetter.Font;

                blnLetterEdited = true;
            }
           
        }

        /// <summary>
        /// Rounds the point size of the font at the current selection to the nearest whole number;
        /// for example, 14.67 gives 15.
        /// </summary>
        private int GetCurrentFontSize()
        {
            return Convert.ToInt32(txtLetter.SelectionFont.SizeInPoints);
        }

        /// <summary>
        /// Hands cboPlaceholder to the combo helper, which fills it with the placeholder list. A
        /// failure is shown in a dialog, and loading continues with whatever items the combo
        /// already holds.
        /// </summary>
        private void PopulatePlaceholders()
        {
            QTACPL.clsComboBox objComboBox = new QTACPL.clsComboBox();

            try
            {
                objComboBox.cboControl = cboPlaceholder;
                objComboBox.PopulateAutoEnrolmentLetterPlaceholders(objComboBox);
            }
            catch (Exception ex)
            {
                objMessage = new QTACPL.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }


        }

        /// <summary>
        /// Moves the caret to the end of any selection before inserting, so selected text is kept
        /// and the placeholder goes after it. Whatever text the combo shows is inserted, including
        /// text typed into it, and the insert raises TextChanged, which marks the letter edited.
        /// </summary>
        private void btnAddPlaceholder_Click(object sender, EventArgs e)
        {
            if (!blnLoading)
            {
                txtLetter.SelectionStart += txtLetter.SelectionLength;
                txtLetter.SelectionLength = 0;
                txtLetter.SelectedText = cboPlaceholder.Text;
            }
        }

        /// <summary>
        /// Replaces the editor content with the built-in default for the current letter type,
        /// collapsing doubled empty paragraphs first. The edit flag is not cleared here, so
        /// TextChanged leaves the letter marked edited. The reverted text is only stored when
        /// saved, or accepted at the next switch prompt.
        /// </summary>
        private void btnGetStagingDate_Click(object sender, EventArgs e)
        {
            MarkupConverter.MarkupConverter objMarkupConverter = new MarkupConverter.MarkupConverter();

            // The four cases cover the letter types set by the menu buttons; any other value
            // leaves the editor unchanged.
            switch (enmAutoEnrolmentLetterType)
            {
                case TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentLetter:
                    txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(strAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
                    break;
                case TALMEVIKReports.Enums.AutoEnrolmentLetterType.AutoEnrolmentInsert:
                    txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(strAutoEnrolmentInsert.Replace("<P /><P />", "<P />"));
                    break;
                case TALMEVIKReports.Enums.AutoEnrolmentLetterType.NonEnrolmentLetter:
                    txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(strNonAutoEnrolmentLetter.Replace("<P /><P />", "<P />"));
                    break;
                case TALMEVIKReports.Enums.AutoEnrolmentLetterType.PostponementLetter:
                    txtLetter.Rtf = objMarkupConverter.ConvertHtmlToRtf(strPostponementLetter.Replace("<P /><P />", "<P />"));
                    break;
            }
        }


        /// <summary>
        /// Opens the letter template editor help page through the shared web helper.
        /// </summary>
        private void btnHelp_Click(object sender, EventArgs e)
        {
            GalneRen.clsWeb.DisplayWebPage("http://www.vendor.example/knowledgebase/letter-template-editor/");
        }
        #endregion
    }
}
