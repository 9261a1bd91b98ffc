/*
 * Runs the staging checklist window for one company. On load it fetches the company row, the
 * primary and auto-enrolment contacts, the default auto-enrolment pension fund and any qualifying
 * pension-sync transaction into fields. It then colours each task panel from those rows and from
 * the date in dtpStagingDate. A panel's BackColor is the checklist state: GREEN means done, RED
 * means not done and past its lead time, and White means not done and not yet due. Some tasks are
 * ticked by clicking their images; others open modal forms or web pages, after which the affected
 * rows are reloaded and their panels redrawn. Save turns the panel colours back into flags on
 * drCompany, passes the row to the company BLL and reports any messages through the notification
 * strip.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using AutoEnrolmentControlCentre.Properties;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX;
using NORMEVEX.Design;
using GalneRen;
using GalneRen.Payroll;
using NorteTor.PensionSync;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
	/// <summary>
	/// Presents the Auto Enrolment staging checklist for a Company
	/// </summary>
	public partial class frmCompanyAEPreStagingPlan : Form
	{
		#region Variables

		/// <summary>
		/// Key of the company on show, set once in the constructor; every data fetch, every
		/// selection form and the setup wizard are scoped to this single value.
		/// </summary>
		private int intPKCompany { get; set; }								//	The PK of the selected Company

		private frmGlobalAEControlCentre frmParent { get; set; }				//	Parent form

		/// <summary>
		/// Created fresh in each catch block just before an exception is shown, so no message state
		/// is carried from one failure to the next.
		/// </summary>
		private Message.clsMessage objMessage { get; set; }				//	Class to display messages to user

        /// <summary>
        /// Wraps the designer's notification strip and its two links; built in InitialiseControls,
        /// so every Show, Hide or enmErrorLevel call depends on construction having finished.
        /// </summary>
        private clsNotificationPanel objNotificationPanel { get; set; }

        /// <summary>
        /// Shared message list: filled by ref when a pension-sync account is created, replaced by
        /// the save's own list when SaveRow returns messages, shown by the Details link and emptied
        /// by the Close link.
        /// </summary>
        List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();                       //  list of error messages from save function

        /// <summary>
        /// Text for the notification strip; each caller sets it immediately before calling
        /// DisplayNotification, which is the only reader.
        /// </summary>
        private string strNotificationDescription { get; set; }

        /// <summary>
        /// A panel whose BackColor equals this value counts as done. SaveCompanyAEChecklistChanges
        /// reads nothing else when it sets the flags, so any code that marks a task complete must
        /// assign exactly this colour.
        /// </summary>
        Color GREEN = Color.FromArgb(221, 243, 221);
        /// <summary>
        /// Marks an unfinished task whose lead time has passed; when saving it counts as not done,
        /// exactly like White.
        /// </summary>
        Color RED = Color.FromArgb(253, 209, 209);

        /// <summary>
        /// The loaded company row. It carries the checklist flags and dtmDutyStart, which the panel
        /// setters read; the save writes into it and sends it back through SaveRow.
        /// </summary>
        private dstCompany.tblCompanyRow drCompany { get; set; }

        /// <summary>
        /// Either the first primary contact found or a detached placeholder from NewRow, so
        /// SetCompanyContactPanel can read lngPKPerson without a null test.
        /// </summary>
        private dstPerson.tblPersonRow drPrimaryContact { get; set; }

        /// <summary>
        /// Same pattern as drPrimaryContact, for the auto-enrolment contact type.
        /// </summary>
        private dstPerson.tblPersonRow drAEContact { get; set; }

        /// <summary>
        /// The company's default auto-enrolment fund or a detached placeholder;
        /// SetSelectPensionSchemePanel treats a key above zero as a real fund.
        /// </summary>
        private dstPensionFund.tblPensionFundRow drPensionFund { get; set; }

        /// <summary>
        /// Null when no pension-sync transaction qualifies. When set, it marks the assessment and
        /// cost tasks done and swaps in the results panel and buttons.
        /// </summary>
        private dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionPlaypenTransaction { get; set; }

        private bool blnDisplayNotification { get; set; }
        #endregion
        
		#region Constructor
		/// <summary>
		/// Default constructor
		/// </summary>
		public frmCompanyAEPreStagingPlan(int vintPKCompany, frmGlobalAEControlCentre vfrmParent)
		{
			// Must run before InitialiseControls, which hands designer-created controls to
			// clsNotificationPanel.
			InitializeComponent();

			//	Store the incoming variables
			intPKCompany = vintPKCompany;

			frmParent = vfrmParent;

            lsBLLMessage = new List<clsBLLMessage>();

			InitialiseControls();
		}
        #endregion

		#region Methods
		private void InitialiseControls()
		{
            //notification tab display and event initialise
            objNotificationPanel = new clsNotificationPanel(ref pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, this);
            // The strip stays hidden until a save or a failed account creation shows it.
            objNotificationPanel.Hide();
		}

        #region Get Data Methods

        /// <summary>
        /// Gets the requested Company
        /// </summary>
        /// <returns></returns>
        private bool GetCompany()
        {
            // If an exception is caught below, the error is shown to the user and this flag keeps
            // whatever value it last held.
            bool blnSuccess = true;

            //	Stores the list of returned rows
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            //	Get a instance of the BLL
            clsCompany objCompany = new clsCompany();

            try
            {
                // The BLL fills dtCompany by ref; its success flag is passed straight back to the
                // caller.
                blnSuccess = objCompany.GetCompanyRow(intPKCompany, ref dtCompany);

                drCompany = dtCompany[0];

                //Populate Screen Controls
                if (dtCompany.Rows.Count > 0)
                {
                    // Builds the header, e.g. a company named Acme gives "Staging Checklist -
                    // Acme".
                    lblTitle.Text = "Staging Checklist - " + drCompany.strCompanyName;
                }
            }
            catch (SqlException exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        public bool GetCompanyContacts()
        {
            // Only the result of the second, auto-enrolment lookup reaches the caller, because
            // that lookup overwrites this flag.
            bool blnSuccess = true;

            //	Stores the list of returned rows
            dstPerson.tblPersonDataTable dtPrimary = new dstPerson.tblPersonDataTable();
            dstPerson.tblPersonDataTable dtAE = new dstPerson.tblPersonDataTable();

            //	Get a instance of the BLL
            clsPerson objPerson = new clsPerson();

            try
            {
                // A true result is taken to mean dtPrimary holds at least one row, and the first
                // row is used.
                blnSuccess = objPerson.GetPersonForCompanyByContactType(GalneRen.Generic.Enums.ContactType.Primary, intPKCompany, ref dtPrimary);
                //if a primary contact exists, store it in fields
                if (blnSuccess)
                {
                    drPrimaryContact = dtPrimary[0];
                }
                else
                {
                    // NewRow builds a row typed to the table's schema without adding it to
                    // dtPrimary; it only gives the contact panel a row to read.
                    drPrimaryContact = (dstPerson.tblPersonRow)dtPrimary.NewRow();
                }

                // Same lookup for the auto-enrolment contact type, with its own placeholder when
                // nothing is found.
                blnSuccess = objPerson.GetPersonForCompanyByContactType(GalneRen.Generic.Enums.ContactType.AutoEnrolment, intPKCompany, ref dtAE);
                if (blnSuccess)
                {
                    drAEContact = dtAE[0];
                }
                else
                {
                    drAEContact = (dstPerson.tblPersonRow)dtAE.NewRow();
                }
                   
            }
            catch (SqlException exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        private bool GetCompanyAEPension()
        {
            // Returned to RefreshCompanyPensionPanel, which redraws the scheme panel only when
            // this is true.
            bool blnSuccess = true;

            dstPensionFund.tblPensionFundDataTable dtPension = new dstPensionFund.tblPensionFundDataTable();

            clsPensionFund objClsPension = new clsPensionFund();

            try
            {
                // Loads every fund linked to the company; the default auto-enrolment one is picked
                // out below.
                blnSuccess = objClsPension.GetRowsByFKCompany(intPKCompany, ref dtPension);

                //if a company pension scheme(s) exist, store it in a field	
                if (blnSuccess)
                {
                    // Only a fund flagged blnDefaultAEPension counts. If several are flagged, the
                    // first in table order wins; if none is, a placeholder is used, so the scheme
                    // panel shows not done.
                    drPensionFund = dtPension.FirstOrDefault(p => p.blnDefaultAEPension);

                    if (drPensionFund == null)
                    {
                        drPensionFund = (dstPensionFund.tblPensionFundRow)dtPension.NewRow();
                    }
                }
                else
                {
                    drPensionFund = (dstPensionFund.tblPensionFundRow)dtPension.NewRow();
                }
            }
            catch (SqlException exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            return blnSuccess;
        }

        private bool GetPensionSyncTransaction()
        {
            bool blnSuccess = true;

            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtPensionPlaypenTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();

            clsPensionSyncTransaction objClsPensionSyncTransaction = new clsPensionSyncTransaction();

            try
            {
                // Returns the lookup's own flag; which row ends up in the field depends only on
                // the rows that came back.
                blnSuccess = objClsPensionSyncTransaction.GetPensionSyncTransactionRowByPKCompany(intPKCompany, ref dtPensionPlaypenTransaction);

                //if pension sync transactions exist, store the Pension Playpen one in a field
                if (dtPensionPlaypenTransaction.Rows.Count > 0)
                {
                    // Only a Pension Playpen transaction whose status is Pending (sent) or
                    // Successful (results returned) counts; any other status leaves the field
                    // null. When no rows come back at all, the field keeps its earlier value.
                    drPensionPlaypenTransaction = dtPensionPlaypenTransaction.FirstOrDefault(p => p.lngenmDestination == (long)GalneRen.Pensions.Enums.PensionSyncDestination.PensionPlaypen && (p.lngenmStatus == (long)GalneRen.Payroll.Enums.SubmissionStatus.Pending || p.lngenmStatus == (long)GalneRen.Payroll.Enums.SubmissionStatus.Successful));
                }
            }
            catch (SqlException exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            return blnSuccess;
        }

        #endregion

        #region ScreenSetup

        private void frmCompanyAEPreStagingPlan_Load(object sender, EventArgs e)
        {
            // Starts the scrolling container at its top, where step 1 sits.
            pnlContainer.VerticalScroll.Value = 0;
            // SetFormStyle applies the shared clsDesign styling and resets the scroll position
            // again.
            this.SetFormStyle();
            // All four fetches must run before SetStagingDateAndChecklistProgress, whose panel
            // setters read every one of these fields; their return flags are not checked here.
            GetCompany();
            GetCompanyContacts();
            GetCompanyAEPension();
            GetPensionSyncTransaction();

            // Passes the stored staging date rather than the picker's value, so the picker is
            // synced from the database on the first pass.
            SetStagingDateAndChecklistProgress(drCompany.dtmDutyStart);

            // Moves focus to lblFirstElement, an auto-sized label with no text at the top right,
            // so no button or the date picker starts focused.
            lblFirstElement.Select();  
        }

        private void SetStagingDateAndChecklistProgress(DateTime dtmStagingDate)
        {
            // Dates on or before this one count as no staging date. The literal reads as the first
            // of January under either day-first or month-first culture.
            if (dtmStagingDate > Convert.ToDateTime("01/01/1900"))
            {
                pnlStagingDate.BackColor = GREEN;
                imgStagingDate.Image = Resources.success_tick_large;
                
                //if variable not equal to staging date, update staging date controls and checklist
                if (dtmStagingDate != dtpStagingDate.Value)
                {
                    // Assigning Value raises dtpStagingDate_ValueChanged, which calls this method
                    // again with the picker's new value. In that nested call the two dates are
                    // equal, so the nesting stops after one level, and all panel setters then run
                    // a second time in the outer call.
                    dtpStagingDate.Value = drCompany.dtmDutyStart;
                }
                // Every setter below measures its lead time from dtpStagingDate.Value, which is
                // why the picker is updated first; each setter touches only its own panel, so
                // their order does not matter.
                SetCompanyContactPanel();
                SetEmployeeAssessmentPanel();
                SetEmployerActionPlanPanel();
                SetEmployerCostsPanel();
                SetEmployeeRecordsPanel();
                SetSelectPensionSchemePanel();
                SetSelectCompanyAESettingsPanel();
                SetSelectQualifyingEarningsConfiguredPanel();
                SetPensionPlayPenPanel();
                SetDeclarationOfCompliancePanel();
            }
            else
            {
                // Only the staging panel turns RED; the task panels keep whatever colours they
                // already had.
                pnlStagingDate.BackColor = RED;
            }
        }

        public void SetCompanyContactPanel()
        {
            // Done only when both a primary and an auto-enrolment contact exist; one alone leaves
            // the task open.
            if (drPrimaryContact.lngPKPerson > 0 && drAEContact.lngPKPerson > 0)
            {
                pnlCompanyContact.BackColor = GREEN;
                imgCompanyContact.Image = Resources.success_tick_large;
            }
            else
            {
                // Lead time of twelve months. With the staging date ten months away, AddYears(-1)
                // falls two months in the past, so the panel goes RED; with it fourteen months
                // away, that date is still two months ahead and the panel stays White.
                if (dtpStagingDate.Value.AddYears(-1) < DateTime.Now)
                {
                    pnlCompanyContact.BackColor = RED;
                }
                else
                {
                    pnlCompanyContact.BackColor = System.Drawing.Color.White;
                }

                imgCompanyContact.Image = Resources.success_tick_large_grey;
            }
            //set button state
            if (drPrimaryContact.lngPKPerson > 0)
                btnAddPrimaryContact.Enabled = false;
            else
                btnAddPrimaryContact.Enabled = true;

            // Each add button is disabled as soon as its own contact exists, whatever colour the
            // panel has.
            if (drAEContact.lngPKPerson > 0)
                btnAddAEContact.Enabled = false;
            else
                btnAddAEContact.Enabled = true;
        }

        private void SetEmployeeAssessmentPanel()
        {
            // Either the saved flag or a qualifying transaction marks the assessment done.
            if (drCompany.blnStagingAssesmentRun || drPensionPlaypenTransaction != null)
            {
                pnlEmployeeAssessment.BackColor = GREEN;
                imgEmployeeAssessment.Image = Resources.success_tick_large;
                btnPreStagingAssessment.Enabled = false;
            }
            else
            {
                // Nine-month lead time. E.g. staging eight months away puts AddMonths(-9) one
                // month in the past, so the panel is RED.
                if (dtpStagingDate.Value.AddMonths(-9) < DateTime.Now)
                {
                    pnlEmployeeAssessment.BackColor = RED;
                }
                else
                {
                    pnlEmployeeAssessment.BackColor = System.Drawing.Color.White;
                }
                imgEmployeeAssessment.Image = Resources.success_tick_large_grey;
            }

            // The guidance button is hidden whenever a transaction exists, even if it was shown
            // before.
            if (drPensionPlaypenTransaction != null)
            {
                btnPreStagingAssessment.Visible = false;
            }
            else
            {
                btnPreStagingAssessment.Visible = true;
            }
        }

        private void SetEmployerActionPlanPanel()
        {
            // Only the saved flag marks this task done; otherwise it changes only by a manual tick
            // through ToggleTick, and that tick is saved on the next Save.
            if (drCompany.blnAEActionPlanCreated)
            {
                pnlEmployerActionPlan.BackColor = GREEN;
                imgEmployerActionPlan.Image = Resources.success_tick_large;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-9) < DateTime.Now)
                {
                    pnlEmployerActionPlan.BackColor = RED;
                }
                else
                {
                    pnlEmployerActionPlan.BackColor = System.Drawing.Color.White;
                }
                imgEmployerActionPlan.Image = Resources.success_tick_large_grey;
            }
        }

        private void SetEmployerCostsPanel()
        {
            // Same rule as the assessment: the saved flag or any qualifying transaction counts as
            // done.
            if (drCompany.blnAECostAnalysisProduced || drPensionPlaypenTransaction != null)
            {
                pnlEmployerCost.BackColor = GREEN;
                imgEmployerCost.Image = Resources.success_tick_large;
                btnSubmitToPensionPlaypenForCostAnalysis.Enabled = false;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-9) < DateTime.Now)
                {
                    pnlEmployerCost.BackColor = RED;
                }
                else
                {
                    pnlEmployerCost.BackColor = System.Drawing.Color.White;
                }
                imgEmployerCost.Image = Resources.success_tick_large_grey;
            }

            // With a transaction present the submit button gives way to the view button; without
            // one the opposite holds.
            if (drPensionPlaypenTransaction != null)
            {
                btnSubmitToPensionPlaypenForCostAnalysis.Visible = false;
                btnViewPensionPlaypenCostAnalysis.Visible = true;
                // Moves the view button into the submit button's horizontal slot (designer Left 22
                // instead of 296), so it does not sit beside an empty space.
                btnViewPensionPlaypenCostAnalysis.Left = btnSubmitToPensionPlaypenForCostAnalysis.Left;
            }
            else
            {
                btnSubmitToPensionPlaypenForCostAnalysis.Visible = true;
                btnViewPensionPlaypenCostAnalysis.Visible = false;
            }
        }

        private void SetEmployeeRecordsPanel()
        {
            // Six-month lead time before staging; ticked by hand and saved as
            // blnAEEmployerDataVerified.
            if (drCompany.blnAEEmployerDataVerified)
            {
                pnlEmployeeRecords.BackColor = GREEN;
                imgEmployeeRecords.Image = Resources.success_tick_large;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-6) < DateTime.Now)
                {
                    pnlEmployeeRecords.BackColor = RED;
                }
                else
                {
                    pnlEmployeeRecords.BackColor = System.Drawing.Color.White;
                }
                imgEmployeeRecords.Image = Resources.success_tick_large_grey;
            }
        }

        private void SetSelectPensionSchemePanel()
        {
            // A real fund row makes this task done. No company flag is saved for it, so it is
            // worked out again from drPensionFund each time the panels refresh.
            if (drPensionFund.lngPKPensionFund > 0)
            {
                pnlPensionSchemeSelection.BackColor = GREEN;
                imgPensionSchemeSelection.Image = Resources.success_tick_large;
                btnSetUpAeNow2.Enabled = false;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-6) < DateTime.Now)
                {
                    pnlPensionSchemeSelection.BackColor = RED;
                }
                else
                {
                    pnlPensionSchemeSelection.BackColor = System.Drawing.Color.White;
                }
                imgPensionSchemeSelection.Image = Resources.success_tick_large_grey;
            }
        }

        private void SetSelectCompanyAESettingsPanel()
        {
            // Three-month lead time; btnSetUpAeNow1 is disabled once the settings are recorded.
            if (drCompany.blnCompanyAutoEnrolmentSettingsSelected)
            {
                pnlCompanyAESettings.BackColor = GREEN;
                imgCompanyAESettings.Image = Resources.success_tick_large;
                btnSetUpAeNow1.Enabled = false;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-3) < DateTime.Now)
                {
                    pnlCompanyAESettings.BackColor = RED;
                }
                else
                {
                    pnlCompanyAESettings.BackColor = System.Drawing.Color.White;
                }
                imgCompanyAESettings.Image = Resources.success_tick_large_grey;
            }
        }


        private void SetSelectQualifyingEarningsConfiguredPanel()
        {
            // Three-month lead time; ticked by hand and saved as blnQualifyingEarningsConfigured.
            if (drCompany.blnQualifyingEarningsConfigured)
            {
                pnlQualifyingEarningsConfiguration.BackColor = GREEN;
                imgQualifyingEarningsConfigured.Image = Resources.success_tick_large;
            }
            else
            {
                if (dtpStagingDate.Value.AddMonths(-3) < DateTime.Now)
                {
                    pnlQualifyingEarningsConfiguration.BackColor = RED;
                }
                else
                {
                    pnlQualifyingEarningsConfiguration.BackColor = System.Drawing.Color.White;
                }
                imgQualifyingEarningsConfigured.Image = Resources.success_tick_large_grey;
            }
        }


        
        private void SetPensionPlayPenPanel()
        {
            // Both pension-sync panels share one location, so exactly one is made visible and
            // brought to the front.
            if (drPensionPlaypenTransaction != null)
            {
                // Copies Top so pnlPensionSync2 takes the vertical position that pnlPensionSync1
                // currently has.
                int intTop = pnlPensionSync1.Top;
                pnlPensionSync1.Visible = false;
                pnlPensionSync2.Top = intTop;
                pnlPensionSync2.Visible = true;
                pnlPensionSync2.BringToFront();
            }
            else
            {
                pnlPensionSync1.Visible = true;
                pnlPensionSync1.BringToFront();
                pnlPensionSync2.Visible = false;
            }
        }

        private void SetDeclarationOfCompliancePanel()
        {
            // The deadline is appended only once, because the Contains("Deadline") check blocks a
            // second append on later refreshes. It is the stored staging date plus five months;
            // AddMonths clamps to month end, so the 31st becomes the 30th if the fifth month ahead
            // has 30 days.
            if (drCompany.dtmDutyStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE && !lblDoCDeadline.Text.Contains("Deadline"))
            {
                lblDoCDeadline.Text = lblDoCDeadline.Text + " - Deadline: " + Convert.ToDateTime(drCompany.dtmDutyStart).AddMonths(5).ToShortDateString();
            }

            if (drCompany.blnAEDeclarationOfComplianceSubmitted)
            {
                pnlDeclarationOfCompliance.BackColor = GREEN;
                imgDeclarationOfCompliance.Image = Resources.success_tick_large;
            }
            else
            {
                // This task falls due after staging, not before: it turns RED once the picker's
                // date is more than five months in the past.
                if (dtpStagingDate.Value.AddMonths(5) < DateTime.Now)
                {
                    pnlDeclarationOfCompliance.BackColor = RED;
                }
                else
                {
                    pnlDeclarationOfCompliance.BackColor = System.Drawing.Color.White;
                }
                imgDeclarationOfCompliance.Image = Resources.success_tick_large_grey;
            }
        }
        #endregion

        #region Events

        private void SetFormStyle()
        {
            clsDesign tmpDesign = new clsDesign();
            tmpDesign.SetFormDesign(this);
            // Resets the scroll position in case the styling changed the container's layout.
            this.pnlContainer.VerticalScroll.Value = 0;
        }

        private void btnFindOutStagingDate_Click(object sender, EventArgs e)
        {
            frmGlobalEntitySelection frmEntitySelectionForm;
            Form frm = new frmRetrieveStagingDates();
            clsSelectionGlobalAutoEnrolmentReport tmpSelection = new clsSelectionGlobalAutoEnrolmentReport();

            // Restricts the selection form to this single company.
            tmpSelection.intCompanyPKs = new Int32[] { this.intPKCompany };
            tmpSelection.enmGlobalSelectionType = GalneRen.Generic.Enums.GlobalSelectionType.Company;
            frmEntitySelectionForm = new frmGlobalEntitySelection(frm, "Retrieve Staging Dates Options", true, tmpSelection);
            // Modal, so the refresh below runs only after the retrieval form closes.
            frmEntitySelectionForm.ShowDialog();

            //refresh data
            this.GetCompany();
            // Reloads the company and pushes its date into the picker. The panels are redrawn only
            // if that changes the value and so raises ValueChanged.
            dtpStagingDate.Value = drCompany.dtmDutyStart;
        }

        private void btnPointOfContact_Click(object sender, EventArgs e)
        {
            // Passes the text "Primary" and this company's key; the matching auto-enrolment button
            // passes "Auto Enrolment".
            frmCreateContact tmpfrm = new frmCreateContact("Primary", this.intPKCompany);
            tmpfrm.ShowDialog();

            //refresh contacts and update panel with contact info
            this.GetCompanyContacts();
            // Reload the contacts first, because the panel reads lngPKPerson from the refreshed
            // rows.
            this.SetCompanyContactPanel();
        }

        private void button1_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("https://automation.themirarex.gov.uk/Nomination");
        }

        private void btnPreStagingAssessment_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("https://www.payroll-vendor.example/knowledgebase/auto-enrolment-who-you-need-to-enrol/");
        }

        private void ValidateAccountAndSubmitToPensionPlaypen()
        {
            //test for valid intermediary ID, if one exists open screen to perform submission
            bool blnSuccess = true;
            string strIntermediaryIdExisting = "";
            string strIntermediaryNewId = "";
            clsPensionSync objPensionSync = new clsPensionSync();

            // With an account already on file, submission goes ahead at once; otherwise the user
            // is offered account creation first.
            if (objPensionSync.IsIntermediaryAccountSupplied())
            {
                this.SubmitToPensionPlaypen();
            }
            else
            {
                // Only Yes creates an account. No or Cancel leaves blnSuccess true, so nothing is
                // submitted and no error is shown.
                if (MessageBox.Show("A PensionSync account is required in order to submit to Pension Playpen. N.B. PensionSync will not charge you for submission to Pension Playpen. Do you want to create a PensionSync account now?", "Pension Sync Account Setup", MessageBoxButtons.YesNoCancel) == System.Windows.Forms.DialogResult.Yes)
                {
                    // Any BLL messages land in lsBLLMessage, which the error notification below
                    // then offers through its Details link.
                    blnSuccess = objPensionSync.SubmitCreateIntermediaryToPensionSync(this.intPKCompany, ref lsBLLMessage);

                    if (blnSuccess)
                    {
                        // Submission continues only if an intermediary id can be read back after
                        // the account has been created.
                        if (objPensionSync.GetIntermediaryId(ref strIntermediaryIdExisting))
                        {
                            this.SubmitToPensionPlaypen();
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                }

                if (!blnSuccess)
                {
                    // Shown both when account creation fails and when the new id cannot be read
                    // back.
                    objNotificationPanel.Show("Error creating Pension Sync account.", ref lsBLLMessage);               
                }
            }
        }

        private void SubmitToPensionPlaypen()
        {
            clsPensionSync objPensionSync = new clsPensionSync();
            frmGlobalEntitySelection frmEntitySelectionForm; 
            frmPensionPlaypenSubmission frmPensionPlayPen = new frmPensionPlaypenSubmission();
            clsSelectionGlobalAutoEnrolmentReport tmpSelection = new clsSelectionGlobalAutoEnrolmentReport();

            // Checks the account again on its own, so this method also stops safely when called
            // without the check above.
            if (objPensionSync.IsIntermediaryAccountSupplied())
            {
                tmpSelection.intCompanyPKs = new Int32[] { this.intPKCompany };
                tmpSelection.enmGlobalSelectionType = GalneRen.Generic.Enums.GlobalSelectionType.Company;
                // Hosts the submission form inside the selection form, scoped to this company, and
                // waits for it to close.
                frmEntitySelectionForm = new frmGlobalEntitySelection(frmPensionPlayPen, "Submit Assessment Data to Pension Playpen", true, tmpSelection);
                frmEntitySelectionForm.ShowDialog();
            }
            else
            {
                MessageBox.Show("Unable to retrieve Intermediary Id");
            }
        }

        private void btnCreateEmployerActionPlan_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.themirarex.gov.uk/employers/planning-for-automatic-enrolment.aspx");
        }

        private void btnAECostAnalysis_Click(object sender, EventArgs e)
        {
            // The submission forms are modal, so by the time they return the transaction can be
            // reloaded and the three panels that depend on it redrawn.
            this.ValidateAccountAndSubmitToPensionPlaypen();
            this.GetPensionSyncTransaction();
            this.SetEmployerCostsPanel();
            this.SetEmployeeAssessmentPanel();
            this.SetPensionPlayPenPanel();
        }

        private void btnAEtoSelfCertifiedSchemeComparison_Click(object sender, EventArgs e)
        {
            MessageBox.Show("Print preview report displaying different costs based on AE pension against Qualifying Scheme.");
        }

        private void btnPrintEmployeeRecordCards_Click(object sender, EventArgs e)
        {
            clsUnderConstruction tmp = new clsUnderConstruction();
            tmp.Show();
        }

        private void btnSubmitEmployeeUpdateRequest_Click(object sender, EventArgs e)
        {
            clsUnderConstruction tmp = new clsUnderConstruction();
            tmp.Show();
        }

        private void btnCheckIfExistingSchemeQualifies_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.themirarex.gov.uk/employers/does-your-existing-scheme-qualify.aspx");
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnStep3Help_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.themirarex.gov.uk/employers/planning-for-automatic-enrolment.aspx");
        }

        private void imgStagingDate_Click(object sender, EventArgs e)
        {
            MessageBox.Show("To complete this task, select a Staging Date for this company.");
        }

        private void ToggleTick(PictureBox pbTick, Panel pnlTask)
        {
            // Tag stores "1" while ticked. A Tag that was never set takes the else branch, so the
            // first click always ticks, even on a panel that is already GREEN from saved data.
            if (pbTick.Tag == "1")
            {
                pbTick.Image = Resources.success_tick_large_grey;
                pbTick.Tag = "0";
                // White rather than RED: unticking does not reapply the overdue colour, which only
                // comes back on the next full refresh.
                pnlTask.BackColor = System.Drawing.Color.White;
            }
            else
            {
                pbTick.Image = Resources.success_tick_large;
                pbTick.Tag = "1";
                // GREEN is what the save turns into the stored flag for this task.
                pnlTask.BackColor = GREEN;
            }
        }

        private void imgCompanyContact_Click(object sender, EventArgs e)
        {
            // The contacts task cannot be ticked by hand; only real contact rows make it GREEN.
            MessageBox.Show("To complete this task, add an auto enrolment contact for this company.");
        }

        private void imgEmployeeAssessment_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgEmployeeAssessment, pnlEmployeeAssessment);
        }

        private void imgEmployerActionPlan_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgEmployerActionPlan, pnlEmployerActionPlan);
        }

        private void imgEmployerCost_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgEmployerCost, pnlEmployerCost);
        }

        private void imgEmployeeRecords_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgEmployeeRecords, pnlEmployeeRecords);
        }

        private void imgPensionSchemeSelection_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgPensionSchemeSelection, pnlPensionSchemeSelection);
        }

        private void imgDeclarationOfCompliance_Click(object sender, EventArgs e)
        {
            this.ToggleTick(imgDeclarationOfCompliance, pnlDeclarationOfCompliance);
        }

        private void btnSubmitToPensionPlayPen_MouseEnter(object sender, EventArgs e)
        {
            this.btnSubmitToPensionPlayPen.ForeColor = System.Drawing.Color.White;
        }

        private void btnSubmitToPensionPlayPen_MouseLeave(object sender, EventArgs e)
        {
            this.btnSubmitToPensionPlayPen.ForeColor = Color.FromArgb(226, 38, 62);
        }
        #endregion

        #region Save Functions

        /// <summary>
        /// Also raised when code assigns Value, as on load and after a staging date is retrieved,
        /// so every change to the date redraws all panels.
        /// </summary>
        private void dtpStagingDate_ValueChanged(object sender, EventArgs e)
        {
            //populate status panels and update checklist progress based on new staging date
            SetStagingDateAndChecklistProgress(dtpStagingDate.Value);
        }

        private void btnSaveChanges_Click(object sender, EventArgs e)
        {
            //save changes to company record
            if (SaveCompanyAEChecklistChanges())
            {
                // Moves focus back to the hidden label once the save succeeds.
                lblFirstElement.Select();

                // Nothing in this class enables the button again, so each opening of the form
                // allows one successful save.
                btnSaveChanges.Enabled = false;

                strNotificationDescription = "Auto Enrolment Checklist saved successfully.";

                // Information level, unlike the Error level used when the save returns messages.
                objNotificationPanel.enmErrorLevel = clsEnum.enmMessageType.Information;

                DisplayNotification();
            }
        }

        /// <summary>
        /// Saves any changes made to the Company record.
        /// Saves the company's automatic enrolment checklist information:
        /// Declaration of Compliance received (blnAEDeclarationOfComplianceSubmitted), Action Plan Prepared (blnAEActionPlanCreated),
        /// Staging Date (dtmDutyStart),
        /// AO Cost Analysis Produced (blnAECostAnalysisProduced), Employer Data Verified (blnAEEmployerDataVerified),
        /// Company AE Talmevik Settings (blnCompanyAutoEnrolmentSettingsSelected), Qualifying Earnings Configured (blnQualifyingEarningsConfigured)
        /// and Staging Assessment Run (blnStagingAssesmentRun)
        /// </summary>
        /// <returns>Success</returns>
        private bool SaveCompanyAEChecklistChanges()
        {
            // Each flag below is true only when its panel is GREEN. RED and White both save false,
            // so the saved state is exactly what the panels show.
            bool blnSaveSuccess = false;

            //	Get a instance of the BLL
            clsCompany objCompany = new clsCompany();
            // Receives the key from SaveRow by ref; it is not read afterwards.
            int intPK = 0;

            //Create list of messages to display to user
            List<clsBLLMessage> lstMessages = new List<clsBLLMessage>();

            //set the new values
            drCompany.dtmDutyStart = dtpStagingDate.Value.Date;

            //set checkboxes
            if (this.pnlEmployerActionPlan.BackColor == GREEN)
            {
                drCompany.blnAEActionPlanCreated = true;
            }
            else
            {
                drCompany.blnAEActionPlanCreated = false;
            }

            if (this.pnlEmployerCost.BackColor == GREEN)
            {
                // A panel that is GREEN only because a transaction exists still saves
                // blnAECostAnalysisProduced as true.
                drCompany.blnAECostAnalysisProduced = true;
            }
            else
            {
                drCompany.blnAECostAnalysisProduced = false;
            }

            if (this.pnlDeclarationOfCompliance.BackColor == GREEN)
            {
                drCompany.blnAEDeclarationOfComplianceSubmitted = true;
            }
            else
            {
                drCompany.blnAEDeclarationOfComplianceSubmitted = false;
            }

            if (this.pnlEmployeeRecords.BackColor == GREEN)
            {
                drCompany.blnAEEmployerDataVerified = true;
            }
            else
            {
                drCompany.blnAEEmployerDataVerified = false;
            }

            if (this.pnlCompanyAESettings.BackColor == GREEN)
            {
                drCompany.blnCompanyAutoEnrolmentSettingsSelected = true;
            }
            else
            {
                drCompany.blnCompanyAutoEnrolmentSettingsSelected = false;
            }

            if (this.pnlQualifyingEarningsConfiguration.BackColor == GREEN)
            {
                drCompany.blnQualifyingEarningsConfigured = true;
            }
            else
            {
                drCompany.blnQualifyingEarningsConfigured = false;
            }

            if (this.pnlEmployeeAssessment.BackColor == GREEN)
            {
                // Likewise, a transaction alone is enough for blnStagingAssesmentRun to be saved
                // as true.
                drCompany.blnStagingAssesmentRun = true;
            }
            else
            {
                drCompany.blnStagingAssesmentRun = false;
            }

            try
            {
                //	Call the Save function on the BLL
                blnSaveSuccess = objCompany.SaveRow(drCompany, ref intPK, ref lstMessages);

                // Messages are shown whatever SaveRow returned; the list replaces lsBLLMessage so
                // the Details link can show it.
                if (lstMessages.Count > 0)
                {
                    //save screen messages so can be displayed on Details tab
                    lsBLLMessage = lstMessages;

                    strNotificationDescription = "Errors encountered during save!";
                    objNotificationPanel.enmErrorLevel = clsEnum.enmMessageType.Error;    //show red

                    DisplayNotification();
                }
            }
            catch (SqlException exc)
            {
                // A caught exception always counts as a failed save, so the success notification
                // is skipped.
                blnSaveSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                blnSaveSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSaveSuccess;
        }

        private void btnSubmitToPensionPlayPen_Click(object sender, EventArgs e)
        {
            // Disabled before submitting; nothing in this class enables it again.
            btnSubmitToPensionPlayPen.Enabled = false;

            this.ValidateAccountAndSubmitToPensionPlaypen();
            // Same refresh sequence as btnAECostAnalysis_Click: reload the transaction first, then
            // redraw the three dependent panels.
            this.GetPensionSyncTransaction();
            this.SetEmployeeAssessmentPanel();
            this.SetEmployerCostsPanel();
            this.SetPensionPlayPenPanel();
        }

        private void DisplayNotification()
        {
            List<clsBLLMessage> tmpLsBLLMessage = new List<clsBLLMessage>();
            // Copies only the reference, so Show gets the same list object but cannot reassign the
            // field through its ref parameter.
            tmpLsBLLMessage = lsBLLMessage;
            objNotificationPanel.Show(strNotificationDescription, ref tmpLsBLLMessage);
        }

        private void lnkClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            //hide message panel and clear contents
            objNotificationPanel.Hide();
            // Clears the list object the field currently refers to, including one taken over from
            // a save.
            lsBLLMessage.Clear();
        }

        private void HidePensionSyncSubmit()
        {
            pnlPensionSync2.Visible = false;
            pnlPensionSync2.SendToBack();
        }

        private void lnkDetails_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Shows whatever lsBLLMessage holds now; after the Close link it is empty.
            NORMEVEX.frmDisplayErrors frmErrors = new NORMEVEX.frmDisplayErrors("Auto Enrolment Checklist Issues", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsBLLMessage);
            frmErrors.ShowDialog();
        }

        private void btnViewPensionPlaypenResults_Click(object sender, EventArgs e)
        {
            // Reachable only while pnlPensionSync2 is visible, which SetPensionPlayPenPanel allows
            // only with a non-null transaction; an empty URI means the results have not come back
            // yet.
            if (drPensionPlaypenTransaction.strResultsURI.Length > 0)
            {
                //launch results URI in new instance of browser
                System.Diagnostics.Process.Start(drPensionPlaypenTransaction.strResultsURI);
            }
            else
            {
                MessageBox.Show("Results link has not yet been received.");
            }
        }

        private void btnSubmitDeclarationOfCompliance_Click(object sender, EventArgs e)
        {
            frmGlobalEntitySelection frmEntitySelectionForm;
            Form frm = new frmDeclarationOfCompliance();
            clsSelectionGlobalAutoEnrolmentReport tmpSelection = new clsSelectionGlobalAutoEnrolmentReport();

            tmpSelection.intCompanyPKs = new Int32[] { this.intPKCompany };
            tmpSelection.enmGlobalSelectionType = GalneRen.Generic.Enums.GlobalSelectionType.Company;
            // Same selection wrapper as the staging-date retrieval, hosting the declaration form
            // for this company only.
            frmEntitySelectionForm = new frmGlobalEntitySelection(frm, "Retrieve Staging Dates Options", true, tmpSelection);
            // The declaration panel is not redrawn afterwards; it becomes GREEN only by a manual
            // tick.
            frmEntitySelectionForm.ShowDialog();
        }

        #endregion

        private void btnAddAEContact_Click(object sender, EventArgs e)
        {
            // Same flow as the primary contact, for the auto-enrolment contact type.
            frmCreateContact tmpfrm = new frmCreateContact("Auto Enrolment", this.intPKCompany);
            tmpfrm.ShowDialog();

            //refresh AE contacts and update panel with contact info
            this.GetCompanyContacts();
            this.SetCompanyContactPanel();
        }

        private void btnViewPlaypenAssessment_Click(object sender, EventArgs e)
        {
            System.Diagnostics.Process.Start(drPensionPlaypenTransaction.strResultsURI);
        }

        private void btnViewPensionPlaypenCostAnalysis_Click(object sender, EventArgs e)
        {
            // Visible only when SetEmployerCostsPanel found a transaction, so the row is present
            // here.
            if (drPensionPlaypenTransaction.strResultsURI.Length > 0)
            {
                System.Diagnostics.Process.Start(drPensionPlaypenTransaction.strResultsURI);
            }
            else
            {
                MessageBox.Show("Results link has not yet been received.");
            }
        }

        private void imgCompanyAESettings_Click(object sender, EventArgs e)
        {
            // The tick is saved as blnCompanyAutoEnrolmentSettingsSelected.
            this.ToggleTick(imgCompanyAESettings, pnlCompanyAESettings);
        }

        private void imgQualifyingEarningsConfigured_Click(object sender, EventArgs e)
        {
            // The tick is saved as blnQualifyingEarningsConfigured.
            this.ToggleTick(imgQualifyingEarningsConfigured, pnlQualifyingEarningsConfiguration);
        }

        private void lnkCompanyAESettings_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.payroll-vendor.example/knowledgebase/auto-enrolment-company-settings/");
        }

        private void lnkSetUpQualifyingEarnings_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.payroll-vendor.example/knowledgebase/auto-enrolment-qualifying-earnings/");
        }

        private void btnEmailAEInformationToEmployees_Click(object sender, EventArgs e)
        {

        }

        private void btnEmailInformationToCompany_Click(object sender, EventArgs e)
        {

        }

        private void hlViewAllCompanyContacts_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // The contact list opens modally; the contacts panel is not refreshed when it closes.
            frmCompanyContacts tmpfrm = new frmCompanyContacts(intPKCompany);
            tmpfrm.ShowDialog();
        }

        private void hlSettingUpAeScheme_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            clsWeb.DisplayWebPage("http://www.payroll-vendor.example/knowledgebase/setting-up-a-pension-scheme/");
        }

        private void btnHelp_Click(object sender, EventArgs e)
        {
            clsWeb.DisplayWebPage("http://www.payroll-vendor.example/knowledgebase/staging-checklist/");
        }

        private void hlEmailSales_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            clsWeb.DisplayWebPage("mailto:sales@payroll-vendor.example");
        }

        private void btnSetUpAeNow1_Click(object sender, EventArgs e)
        {
            // Both set-up buttons open the same wizard.
            OpenAeSetupWizard();
        }

        private void btnSetUpAeNow2_Click(object sender, EventArgs e)
        {
            OpenAeSetupWizard();
        }

        private void OpenAeSetupWizard()
        {
            // Passes the company key, the current company row and this form to the wizard.
            frmAESetupWizard frmWizard = new frmAESetupWizard(intPKCompany, drCompany, this);
            frmWizard.ShowDialog();
        }

        public void AeWizardSuccess()
        {
            // Marks both tasks done without reading any data. Only the settings panel has a saved
            // flag, so only its state is stored on the next Save; the scheme panel is worked out
            // again from drPensionFund at the next full refresh.
            pnlPensionSchemeSelection.BackColor = GREEN;
            imgPensionSchemeSelection.Image = Resources.success_tick_large;
            btnSetUpAeNow2.Enabled = false;

            pnlCompanyAESettings.BackColor = GREEN;
            imgCompanyAESettings.Image = Resources.success_tick_large;
            btnSetUpAeNow1.Enabled = false;
        }

        public void RefreshCompanyPensionPanel()
        {
            // Reloads the company's funds; if the fetch returns false, the scheme panel keeps its
            // current colour.
            if (this.GetCompanyAEPension())
            {
                this.SetSelectPensionSchemePanel();
            }
        }
        #endregion
	}
}
