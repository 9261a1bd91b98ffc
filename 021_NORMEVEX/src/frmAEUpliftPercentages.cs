/*
 * Walks the user through a three-step wizard that applies new auto-enrolment contribution rates to
 * employee pensions in one chosen pension fund of a company. The steps are pick a fund, pick an
 * uplift option, then view the results. The current step lives in one enum field. NavigateWizard
 * sets that field and fills data for the step, and EnableControls then switches panels and buttons
 * on it. Navigate, run by the main action button, picks the next step from the field, and Back
 * steps the field down by one. On the uplift step, the chosen option becomes rates and an uplift
 * state, which go to the business layer before the results grid is loaded. From the results step,
 * the ticked grid rows become a list of keys for a separate edit dialog, and the grid is reloaded
 * when that dialog closes.
 */
using System;

namespace NORMEVEX
{
	public class frmAEUpliftPercentages : System.Windows.Forms.Form
	{
        /// <summary>
        /// Each catch block in this form creates a new message object here just before showing the
        /// exception, so the field holds only the last one used.
        /// </summary>
        private NORMEVEX.Message.clsMessage objMessage;
        internal System.Windows.Forms.TextBox txtERPensionContributionFrom;
        internal System.Windows.Forms.Panel pnlUpliftOptions;
        internal System.Windows.Forms.Panel pnlOwnContributions;
        internal System.Windows.Forms.Label Label8;
        internal System.Windows.Forms.Label Label7;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.TextBox txtEEPensionContributionFrom;
        internal System.Windows.Forms.Label Label5;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.TextBox txtERPensionContributionTo;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.RadioButton radOwnDefinedContribution;
        internal System.Windows.Forms.RadioButton rad8PercentTotalContribution;
        internal System.Windows.Forms.RadioButton rad5PercentTotalContribution;
        internal System.Windows.Forms.Label Label1;
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Panel pnlHR;
        private System.Windows.Forms.Button btnMainAction;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.ComboBox cboPensionFund;
        internal System.Windows.Forms.Label Label3;
        private System.Windows.Forms.Label lblHeaderTitle;
        private System.Windows.Forms.Panel pnlHeader;
        internal System.Windows.Forms.Panel pnlPensionFund;
        internal System.Windows.Forms.Label lblReliefAtSourceWarning;
        internal System.Windows.Forms.Panel pnlEmployeesUplifted;
        internal System.Windows.Forms.DataGridView dgvEmployeesRequiringUplift;
        private System.Windows.Forms.Panel pnlPaging;
        private System.Windows.Forms.Button btnPage5;
        private System.Windows.Forms.Button btnNext;
        private System.Windows.Forms.Button btnPage4;
        private System.Windows.Forms.Button btnPrevious;
        private System.Windows.Forms.Button btnPage3;
        private System.Windows.Forms.Button btnPage1;
        private System.Windows.Forms.Button btnPage2;
        private System.Windows.Forms.ComboBox cboPageSize;
        internal System.Windows.Forms.Label label10;
        internal System.Windows.Forms.Label label9;
        internal System.Windows.Forms.RadioButton radManualAdjust;
        private System.Windows.Forms.Button btnBack;
        internal System.Windows.Forms.TextBox txtEEPensionContributionTo;
        private System.Windows.Forms.Panel pnlHeaderUpliftInformation;
        private System.Windows.Forms.Label lblRowsAffected;
        internal System.Windows.Forms.RadioButton radNotUpliftedFromMigration;
        private System.Windows.Forms.Panel pnlLoading;
        private System.Windows.Forms.Label lblMessage1;
        private System.Windows.Forms.Label lblImage;
        private System.Windows.Forms.Label lblPensionsNotUplifted;

        /// <summary>
        /// Current wizard step. EnableControls, EnableMainActionButton and Navigate all switch on
        /// it, NavigateWizard sets it on entry to a step, and btnBack_Click decrements it, which
        /// relies on the enum values of the three steps being consecutive in wizard order.
        /// </summary>
        private GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation _lngenmUpliftWizardNavigation
        {
            get { return mlngenmUpliftWizardNavigation; }
            set { mlngenmUpliftWizardNavigation = value; }
        }
        /// <summary>
        /// Calculation operation of the selected fund, set by SetPensionCalculationOperation on
        /// entry to the uplift step. The phase-rate lookups and the relief-at-source warning both
        /// read it, so it must be set before either runs.
        /// </summary>
        private GalneRen.AutoEnrolment.Enums.PensionCalculationOperation _lngenmPensionCalculationOperation
        {
            get { return mlngenmPensionCalculationOperation; }
            set { mlngenmPensionCalculationOperation = value; }
        }
        /// <summary>
        /// Company key passed to the constructor. It is used only to fill the pension fund combo
        /// box each time the wizard enters its first step.
        /// </summary>
        private int _lngPKCompany
        {
            get { return mlngPKCompany; }
            set { mlngPKCompany = value; }
        }
        /// <summary>
        /// False until Initialise finishes. While false, EnableControls and the page-size handler
        /// do nothing, so events raised during construction and the first navigation cannot
        /// rearrange panels or page an empty table.
        /// </summary>
        private bool _blnPopulated
        {
            get { return mblnPopulated; }
            set { mblnPopulated = value; }
        }

        private GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation mlngenmUpliftWizardNavigation;
        private GalneRen.AutoEnrolment.Enums.PensionCalculationOperation mlngenmPensionCalculationOperation;
        private int mlngPKCompany;
        private bool mblnPopulated;

		#region Class specific delegates / Public Events


		#endregion

		#region Class specific structures


		#endregion

		#region Class specific constants


		#endregion

		#region Class specific variable declarations

        /// <summary>
        /// Grid helper. PopulateDGV replaces it with one bound to the grid and the paging panel,
        /// and each PageDGV call replaces it again with a plain instance, so it holds no state that
        /// must survive between calls.
        /// </summary>
        private NORMEVEX.clsDataGridView mobjDataGridView = new NORMEVEX.clsDataGridView();

        /// <summary>
        /// Page number passed to the paging filter. It starts at 0, the numbered buttons set it
        /// from their captions (1 to 5), and Previous and Next move it by one.
        /// </summary>
        private int _intPageNumber = 0;
        /// <summary>
        /// Rows returned for the selected fund in the legacy uplift state. PopulateDGV replaces it
        /// on each load, and PageDGV slices it into pages, so paging always works on the last load.
        /// </summary>
        private DORVAVO.Datasets.Extended.dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable _dtEmployeePensionFundByPensionFundAndUpliftState = new DORVAVO.Datasets.Extended.dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable();

        /// <summary>
        /// Employee pension fund keys of the ticked grid rows. It is rebuilt before each edit
        /// dialog opens and is passed to that dialog's constructor.
        /// </summary>
        private System.Collections.Generic.List<int> _lstPKEmployeePensionFund = new System.Collections.Generic.List<int>();

        #endregion

		#region Class specific collections


		#endregion

		#region Class specific class level types


		#endregion

		#region Class specific class level objects


		#endregion

		#region Class specific properties


		#endregion

		#region Class specific methods / events
        /// <summary>
        /// Form constructor
        /// </summary>
        /// <param name="intPKCompany">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        public frmAEUpliftPercentages(int intPKCompany)
        {
            // The company key is stored before the designer code runs. It is not used until the
            // Load event, when the fund combo box is filled.
            _lngPKCompany = intPKCompany;

            InitializeComponent();
        }
        /// <summary>
        /// Form load event
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void frmAEUpliftPercentages_Load(System.Object sender, System.EventArgs e)
        {
            // Applies the shared form styling, then builds the first wizard step. Any exception
            // rethrown from the Initialise chain ends up in this catch and is shown as a message
            // rather than stopping the load.
            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                objDesign.SetFormDesign(this);                

                Initialise();
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// Initialise form
        /// </summary>
        /// <exception cref="Exception">Thrown from any code not handled via try catch block</exception>
        private void Initialise()
        {
            // Order matters here. NavigateWizard fills the fund combo, but its EnableControls call
            // does nothing because _blnPopulated is still false. EnableMainActionButton is
            // therefore called directly to set the Next button from whatever the combo now holds,
            // and only then is the populated flag raised so that later control events take effect.
            try
            {
                //Initialise the wizard
                NavigateWizard(GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund);

                EnableMainActionButton();                

                _blnPopulated = true;
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Navigate wizard based on navigation
        /// </summary>
        /// <param name="lngenmWizardAction">Execution context - (Required) Supported execution context(s): client and non-client</param>
        private void NavigateWizard(GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation lngenmWizardAction)
        {
            // Each branch stores the new step before doing anything else, because the
            // EnableControls call at the end of the branch switches on the stored step to decide
            // which panels to show. A step value that matches no branch leaves the form as it is.
            try
            {
                //Instantiate required navigation action
                if (lngenmWizardAction == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund)
                {
                    //Our first state - Display Pension Fund selection panel
                    _lngenmUpliftWizardNavigation = GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund;

                    //Populate the pension funds combo box with ALL pension funds for the selected company
                    PopulatePensionFundCbo(_lngPKCompany);

                    //Enable the required controls for this state
                    EnableControls();
                }
                else if (lngenmWizardAction == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.UpliftPensionContribution)
                {
                    // On entering the uplift-options step, the fund's calculation operation is
                    // read first, because SetOwnDefinedContributions uses it to look up the
                    // default rates shown in the own-contribution boxes.
                    _lngenmUpliftWizardNavigation = GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.UpliftPensionContribution;

                    //Set pension calculation operation(s)
                    SetPensionCalculationOperation();

                    //Set own defined contribution(s)
                    SetOwnDefinedContributions();

                    //Enable the required controls for this state
                    EnableControls();
                }
                else if (lngenmWizardAction == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.ViewPensionContribution)
                {
                    _lngenmUpliftWizardNavigation = GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.ViewPensionContribution;

                    //Populate the datagrid with pensions requiring uplifts
                    PopulateDGV(Convert.ToInt32(cboPensionFund.SelectedValue));

                    //Enable the required controls for this state
                    EnableControls();
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Populate employee pension requiring uplifts data grid
        /// </summary>
        /// <param name="intFKPensionFund">Execution context - (Required) Supported execution context(s): client and non-client</param>
        private void PopulateDGV(int intFKPensionFund)
        {
            BRASAVEL.clsEmployeePensionFund objEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();
            NORMEVEX.clsComboBox objCbo = new NORMEVEX.clsComboBox();
            NORMEVEX.clsListBox objLbo = new NORMEVEX.clsListBox();
            DORVAVO.clsDALFilters objDALFilters = new DORVAVO.clsDALFilters();

            // Index 0 is the "25" entry, the same size PageDGV uses by default. The form is
            // already populated here, so if the index actually changes, the page-size handler
            // pages the current table before the fresh one below replaces it.
            try
            {
                //Intialise the selected item for the page size combobox
                cboPageSize.SelectedIndex = 0;

                // A new grid helper is bound to the grid and the paging panel on each load. Its
                // last argument is passed as is.
                mobjDataGridView = new NORMEVEX.clsDataGridView(GalneRen.PL.DataGridView.Enums.DataGridViewType.AEUpliftPensionsByPensionFund, dgvEmployeesRequiringUplift, pnlPaging, 1);

                //Populate all employee pension fund requiring uplifts
                _dtEmployeePensionFundByPensionFundAndUpliftState = new DORVAVO.Datasets.Extended.dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable();

                // The fund's employee pensions still in the LegacyUplift state go into the newly
                // created table. If the lookup returns false, the grid is neither refilled nor
                // paged, and ShowDatagrid below decides what to show from the rows the grid
                // already holds.
                if (objEmployeePensionFund.GetEmployeeAEPensionByPensionFundAndUpliftState(intFKPensionFund, GalneRen.AutoEnrolment.Enums.AERateUpliftState.LegacyUplift, ref _dtEmployeePensionFundByPensionFundAndUpliftState))
                {
                    //Populate data grid
                    mobjDataGridView.dgvControl = dgvEmployeesRequiringUplift;
                    // The helper's grid control is set again before filling, then the full table
                    // is bound. PageDGV afterwards cuts it to the current page, and the height is
                    // resized to fit that page.
                    mobjDataGridView.PopulateEmployeesRequiringUpliftDataGrid(mobjDataGridView, _dtEmployeePensionFundByPensionFundAndUpliftState);

                    //Page the data grid
                    PageDGV();

                    //Dynamically resize the data grid to fit the form's frame size
                    mobjDataGridView.ResizeDatagridHeight(mobjDataGridView);
                }

                //Shows/hides the datagrid or a blank screen if there are no records to view
                ShowDatagrid();
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Page employees to be uplifted datagrit
        /// </summary>
        private void cboPageSize_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // This guard stops paging while the designer sets up the combo and before the first
            // load has run.
            if (_blnPopulated)
            {
                PageDGV();
            }
        }
        /// <summary>
        /// Populate 'Select employee to uplift'
        /// list based on the page number.
        /// </summary>
        private void PageDGV()
        {
            int intPageSize = 0;
            DORVAVO.clsDALFilters objSearchFilter = new DORVAVO.clsDALFilters();

            // Page size comes from the combo text only when an entry past the first is selected.
            // Index 0 and no selection (-1) both fall back to 25, which is also the first entry's
            // value. For example, index 3 gives the text "100", which parses to 100 rows per page.
            try
            {
                //Return page number
                if (cboPageSize.Items.Count > 0 && cboPageSize.SelectedIndex > 0)
                {
                    intPageSize = Int32.Parse(cboPageSize.Text);
                }
                else
                {
                    //Set a default page size in the event that no option is selected
                    intPageSize = 25;
                }

                //Instantiate clsDataGridView
                mobjDataGridView = new NORMEVEX.clsDataGridView();
                // PageDataGridView gets a new helper pointing at the same grid, the stored table,
                // and a filter holding the stored page number and page size. Errors are shown here
                // rather than rethrown, because this runs directly from button and combo events.
                mobjDataGridView.dgvControl = dgvEmployeesRequiringUplift;

                //Populate fields within the object
                objSearchFilter.intPageNumber = this._intPageNumber;
                objSearchFilter.intRowsPerPage = intPageSize;

                //Page the DGV
                mobjDataGridView.PageDataGridView(mobjDataGridView, _dtEmployeePensionFundByPensionFundAndUpliftState, objSearchFilter, pnlPaging);
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// Set the datagrid view
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void ShowDatagrid()
        {
            try
            {
                // With no rows, the results panel is brought forward and the tick image with the
                // "Process Complete" message is shown inside it. Otherwise the grid and the paging
                // controls are made visible and raised above the loading panel.
                if (dgvEmployeesRequiringUplift.RowCount == 0)
                {
                    pnlEmployeesUplifted.Visible = true;
                    pnlEmployeesUplifted.BringToFront();

                    DisplayInformationPanel();
                }
                else
                {
                    pnlEmployeesUplifted.Visible = true;

                    dgvEmployeesRequiringUplift.Visible = true;
                    dgvEmployeesRequiringUplift.BringToFront();
                    pnlPaging.Visible = true;
                    pnlPaging.BringToFront();
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Set pension calucation operation based on selected
        /// pension fund option.
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void SetPensionCalculationOperation()
        {
            try
            {
                // The calculation operation comes from the fund whose key is in the combo's
                // SelectedValue. A null value converts to key 0.
                _lngenmPensionCalculationOperation = BRASAVEL.clsPensionFund.GetPensionCalculationOperation(Convert.ToInt32(cboPensionFund.SelectedValue));
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Enable controls
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void EnableControls()
        {
            // Panel and button state is set from the stored step only after Initialise has
            // finished. This method also runs from every radio button and from the fund combo's
            // change event, so it is re-run on each user choice, and any error is shown rather
            // than rethrown.
            try
            {
                //We only want to do this when the form has been initialised - e.g. on load
                //The rest of the time the controls will be enabled/disabled through user interaction.
                if (_blnPopulated)
                {
                    //Origin of Main Action click - used to navigate the wizard from a specified point
                    switch (_lngenmUpliftWizardNavigation)
                    {
                        // First step: the Next button is re-evaluated against the current combo
                        // selection, only the fund panel is shown, and Back is disabled because
                        // there is no earlier step to return to.
                        case GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund:
                            //Enable Main Action sbutton - may already be visible stopping us from calling this procedure
                            EnableMainActionButton();

                            //Wizard Panels
                            pnlPensionFund.Visible = true;
                            pnlUpliftOptions.Visible = false;
                            pnlEmployeesUplifted.Visible = false;
                            pnlPaging.Visible = false;

                            //Wizard Buttons
                            btnBack.Enabled = false;
                            lblRowsAffected.Visible = false;

                            lblHeaderTitle.Text = "Uplift the basic legal minimum contribution percentages for AE";

                            break;
                        // Uplift-options step: the own-percentage boxes appear only while the
                        // own-contribution option is checked. Switching radio buttons re-enters
                        // here through the CheckedChanged handlers, which is how that panel
                        // toggles as the user changes option.
                        case GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.UpliftPensionContribution:
                            //Wizard Panels
                            if (radOwnDefinedContribution.Checked)
                            {
                                pnlOwnContributions.Visible = true;
                            }
                            else
                            {
                                pnlOwnContributions.Visible = false;
                            }

                            // The results header and grid panels are hidden here so that returning
                            // with Back from the results step leaves only the options panel. The
                            // main action becomes "Uplift" and Back is enabled.
                            pnlHeaderUpliftInformation.Visible = false;
                            pnlEmployeesUplifted.Visible = false;
                            pnlPensionFund.Visible = false;
                            pnlEmployeesUplifted.Visible = false;
                            pnlPaging.Visible = false;
                            pnlUpliftOptions.Visible = true;
                            lblRowsAffected.Visible = false;

                            //Wizard buttons
                            btnMainAction.Enabled = true;
                            btnMainAction.Text = "Uplift";
                            btnBack.Enabled = true;

                            lblHeaderTitle.Text = "Options to uplift pension contribution For AE";

                            break;
                        // Results step: the options and fund panels are hidden and the results
                        // header is shown. The main action becomes "Edit", so the next click opens
                        // the edit dialog for the ticked rows.
                        case GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.ViewPensionContribution:
                            //Wizard panels
                            pnlPensionFund.Visible = false;
                            pnlUpliftOptions.Visible = false;
                            pnlHeaderUpliftInformation.Visible = true;

                            lblHeaderTitle.Text = "Results of uplifted pension contribution for AE";

                            btnMainAction.Text = "Edit";
                            btnBack.Enabled = true;

                            // The uplift summary line is hidden only when manual adjustment was
                            // chosen and there are rows left to edit. In every other case,
                            // including manual adjustment with an empty grid, the summary line
                            // stays visible.
                            if (radManualAdjust.Checked && dgvEmployeesRequiringUplift.RowCount > 0)
                            {
                                //Hide uplift information
                                lblRowsAffected.Visible = false;
                            }
                            else
                            {
                                lblRowsAffected.Visible = true;
                            }

                            if (dgvEmployeesRequiringUplift.RowCount == 0)
                            {
                                //Disable main action button if there is nothing to edit
                                btnMainAction.Enabled = false;
                            }

                            break;
                        default:
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// Enable main action button based on valid selection
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void EnableMainActionButton()
        {
            try
            {
                switch (_lngenmUpliftWizardNavigation)
                {
                    // Only the first step has a rule here. The button is enabled when a fund is
                    // selected and its display text is not "(None)". The other steps set the
                    // button state in EnableControls instead.
                    case GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund:
                        //This action is handled by the pension fund combobox;
                        if (cboPensionFund.Text != "(None)" && cboPensionFund.SelectedValue != null)
                        {
                            btnMainAction.Enabled = true;
                        }
                        else
                        {
                            btnMainAction.Enabled = false;
                        }

                        break;
                    default:
                        break;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Set required pension contribution rates using UK Minimum
        /// Phasing dates.
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void SetOwnDefinedContributions()
        {
            GalneRen.Pensions.Functions.clsPension objPensions = new GalneRen.Pensions.Functions.clsPension();
            double dblEEContribution = 0;
            double dblERContribution = 0;
            double dblEELegacyContribution = 0;
            double dblERLegacyContribution = 0;

            try
            {
                // Looks up the employee and employer rates at the phase 1 start date and at the
                // phase 2 start date for the fund's calculation operation. The employer results
                // are not written to any box, so the employer boxes keep their current text.
                objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase1Start, _lngenmPensionCalculationOperation, ref dblEEContribution, ref dblERContribution);
                objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase2Start, _lngenmPensionCalculationOperation, ref dblEELegacyContribution, ref dblERLegacyContribution);

                //Set EE Contributions
                txtEEPensionContributionFrom.Text = String.Format("{0:n2}", dblEEContribution , _lngenmPensionCalculationOperation);
                // Both employee boxes get two-decimal text in the current culture, such as "3.00".
                // The extra argument after each rate has no placeholder in the format string, so
                // it does not appear in the text.
                txtEEPensionContributionTo.Text = String.Format("{0:n2}", dblEELegacyContribution , _lngenmPensionCalculationOperation);
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Populate pension fund combobox
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void PopulatePensionFundCbo(int intPKCompany)
        {
            NORMEVEX.clsComboBox objCbo = new NORMEVEX.clsComboBox();

            try
            {
                //Populate the pension funds combo box with ALL pension funds for the selected company
                objCbo.cboControl = cboPensionFund;
                // The combo helper is pointed at the fund combo box and then filled with the
                // auto-enrolment funds of the given company. Filling can raise the combo's change
                // event, which routes through EnableControls.
                objCbo.PopulateAEPensionFundsForCompany(objCbo, intPKCompany);
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Close form handler
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnClose_Click(System.Object sender, System.EventArgs e)
        {
            // Closes the form whatever step the wizard is on. No update is run from here.
            Close();
        }
        /// <summary>
        /// Valid percentages (numeric) only - 5 Digits total, two decimal places
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionFrom_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            NORMEVEX.clsTextBox objNum = new NORMEVEX.clsTextBox();
            // Key filtering is delegated to the shared text-box helper with the event's sender, so
            // the same rule covers all four percentage boxes. Together with MaxLength 5 it limits
            // what can be typed.
            objNum.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);
        }
        /// <summary>
        /// Format control to two digit decimal relief
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionFrom_Leave(System.Object sender, System.EventArgs e)
        {
            // On leaving the box, empty text becomes "0.00" and any other text is re-shown with
            // two decimals. Text that fails to parse makes TryParse return 0, so it also becomes
            // "0.00", and "2.5" becomes "2.50". This keeps the Double.Parse calls in
            // ReturnPensionContributions and the Validated handler working on numeric text.
            if (txtEEPensionContributionFrom.Text == "")
            {
                txtEEPensionContributionFrom.Text = "0.00";
            }
            else
            {
                double dblRelief;
                Double.TryParse(txtEEPensionContributionFrom.Text, out dblRelief);
                txtEEPensionContributionFrom.Text = String.Format("{0:n2}", dblRelief);
            }
        }
        /// <summary>
        /// Valid percentages (numeric) only - 5 Digits total, two decimal places
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionTo_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Same key filter as the other percentage boxes, applied to the employee "to" rate.
            NORMEVEX.clsTextBox objNum = new NORMEVEX.clsTextBox();
            objNum.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);
        }
        /// <summary>
        /// Format control to two digit decimal relief
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionTo_Leave(System.Object sender, System.EventArgs e)
        {
            // Same normalisation as the employee "from" box: empty or unparseable text becomes
            // "0.00", and "4" becomes "4.00".
            if (txtEEPensionContributionTo.Text == "")
            {
                txtEEPensionContributionTo.Text = "0.00";
            }
            else
            {
                double dblRelief;
                Double.TryParse(txtEEPensionContributionTo.Text, out dblRelief);
                txtEEPensionContributionTo.Text = String.Format("{0:n2}", dblRelief);
            }
        }
        /// <summary>
        /// Valid percentages (numeric) only - 5 Digits total, two decimal places
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtERPensionContributionFrom_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Same key filter, applied to the employer "from" rate.
            NORMEVEX.clsTextBox objNum = new NORMEVEX.clsTextBox();
            objNum.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);
        }
        /// <summary>
        /// Format control to two digit decimal relief
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtERPensionContributionFrom_Leave(System.Object sender, System.EventArgs e)
        {
            // Same normalisation, applied to the employer "from" rate, which is read by
            // Double.Parse when the own-contribution option is used.
            if (txtERPensionContributionFrom.Text == "")
            {
                txtERPensionContributionFrom.Text = "0.00";
            }
            else
            {
                double dblRelief;
                Double.TryParse(txtERPensionContributionFrom.Text, out dblRelief);
                txtERPensionContributionFrom.Text = String.Format("{0:n2}", dblRelief);
            }
        }
        /// <summary>
        /// Valid percentages (numeric) only - 5 Digits total, two decimal places
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtERPensionContributionTo_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Same key filter, applied to the employer "to" rate.
            NORMEVEX.clsTextBox objNum = new NORMEVEX.clsTextBox();
            objNum.RestrictTextToTwoDecimalPlaceOnKeyPress(sender, e);
        }
        /// <summary>
        /// Format control to two digit decimal relief
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtERPensionContributionTo_Leave(System.Object sender, System.EventArgs e)
        {
            // Same normalisation, applied to the employer "to" rate.
            if (txtERPensionContributionTo.Text == "")
            {
                txtERPensionContributionTo.Text = "0.00";
            }
            else
            {
                double dblRelief;
                Double.TryParse(txtERPensionContributionTo.Text, out dblRelief);
                txtERPensionContributionTo.Text = String.Format("{0:n2}", dblRelief);
            }
        }
        /// <summary>
        /// Main wizard action such as navigation
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnMainAction_Click(System.Object sender, System.EventArgs e)
        {
            // Runs the step transition for the current step and shows any exception from the whole
            // chain, including the database update, as a message instead of letting it escape the
            // click event.
            try
            {
                //Navigate the wizard
                Navigate();
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// Navigate the wizard using internal context
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void Navigate()
        {
            try
            {
                // From the first step, the main action only moves to the options step. Nothing is
                // written at this point.
                if (_lngenmUpliftWizardNavigation == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.SelectPensionFund)
                {
                    NavigateWizard(GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.UpliftPensionContribution);
                }
                else if (_lngenmUpliftWizardNavigation == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.UpliftPensionContribution)
                {
                    // The write happens before the move, so the labels it sets describe the
                    // finished update. The grid they read is reloaded before the labels are set.
                    UpliftPensionContributions(Convert.ToInt32(cboPensionFund.SelectedValue));
                    NavigateWizard(GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.ViewPensionContribution);
                }
                else if (_lngenmUpliftWizardNavigation == GalneRen.AutoEnrolment.Enums.UpliftWizardNavigation.ViewPensionContribution)
                {
                    // From the results step, the order is as follows. Show the loading panel
                    // briefly, collect the ticked rows, open the edit dialog modally, and then,
                    // only after it closes, reload the grid so that edited pensions no longer in
                    // the legacy state drop out.
                    DisplayLoadingPanelforOneSecond();
                    PopulateEmployeePensionFundListFromDGV();
                    OpenfrmUpdateEmployeePensionFund();
                    PopulateDGV(Convert.ToInt32(cboPensionFund.SelectedValue));
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Simulates loading message for 1 second.
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void DisplayLoadingPanelforOneSecond()
        {
            try
            {
                // The "Process Complete" text is hidden first, so that only the loading panel's
                // image is shown during the pause.
                pnlLoading.Visible = true;
                lblMessage1.Visible = false;
                // Sleep blocks the calling thread, which is the UI thread when this runs from the
                // button click, for 1000 ms before the panel is hidden again.
                System.Threading.Thread.Sleep(1000);
                pnlLoading.Visible = false;
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Display 'Process Complete' panel on no rows requiring uplift
        /// within data context
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void DisplayInformationPanel()
        {
            try
            {
                // The loading panel is reused as the empty-result view. Its image is swapped for
                // the success tick and its "Process Complete" text is made visible.
                pnlLoading.Visible = true;
                lblImage.Image = Resource1.SuccessTickPurple_117x117;
                lblMessage1.Visible = true;
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Open form to edit employee pension fund for selected
        /// employee(s) to uplift.
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void OpenfrmUpdateEmployeePensionFund()
        {
            //Update pensions requiring uplift
            frmUpdateEmployeePensionFund objForm = new frmUpdateEmployeePensionFund(_lstPKEmployeePensionFund);

            try
            {
                // ShowDialog blocks until the edit form closes, so the grid reload that follows in
                // Navigate sees any changes it made. The form is disposed once the dialog returns.
                objForm.ShowDialog();
                objForm.Dispose();
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Populate header labels
        /// </summary>
        /// <param name="intRowsAffected">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void PopulateLabels(int intRowsAffected, GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState)
        {
            try
            {
                //Set header text
                lblRowsAffected.Text = ReturnUpliftStateText(intRowsAffected, lngenmAERateUpliftState);
                // The label is switched to a bold copy of its current font on each call.
                lblRowsAffected.Font = new System.Drawing.Font(lblRowsAffected.Font, System.Drawing.FontStyle.Bold);

                // The loading panel, which by now holds the tick image, is shown only when no
                // pensions remain to edit. Otherwise it is hidden so that it does not cover the
                // grid.
                if (dgvEmployeesRequiringUplift.RowCount == 0)
                {
                    pnlLoading.Visible = true;
                }
                else
                {
                    pnlLoading.Visible = false;
                }

                //If there are pensions that have not been uplifted within our selected pension fund
                //there should be a disclaimer
                if (dgvEmployeesRequiringUplift.RowCount > 0)
                {
                    // The count comes from the grid's rows as reloaded just before this call. For
                    // example, 4 rows give "4 employee pensions not uplifted. Select employees and
                    // click edit to uplift pension contributions."
                    lblPensionsNotUplifted.Visible = true;
                    lblPensionsNotUplifted.Text = String.Concat(dgvEmployeesRequiringUplift.RowCount, " employee pensions not uplifted. Select employees and click edit to uplift pension contributions.");
                }
                else
                {
                    lblPensionsNotUplifted.Visible = false;
                    // With nothing left to edit, the second header line is hidden and the header
                    // panel is given a height of 40.
                    pnlHeaderUpliftInformation.Height = 40;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Return string expected for uplift state within header panel
        /// </summary>
        /// <param name="intRowsAffected">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <param name="lngenmAERateUpliftState">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <returns>String - Return string for specified uplift state</returns>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private string ReturnUpliftStateText(int intRowsAffected, GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState)
        {
            // The message stays empty for any uplift state without a case below, such as
            // NotSpecified.
            string strMessage = "";
            double dblEmployeeContributionFrom = 0;
            double dblEmployeeContributionTo = 0;
            double dblEmployerContributionFrom = 0;
            double dblEmployerContributionTo = 0;

            try
            {
                // Manual uplift gives a fixed phrase with no count, because no rows are written in
                // that case and intRowsAffected stays 0.
                switch (lngenmAERateUpliftState)
                {
                    case GalneRen.AutoEnrolment.Enums.AERateUpliftState.ManualUplift:
                        strMessage = "uplifted manually.";
                        break;
                    case GalneRen.AutoEnrolment.Enums.AERateUpliftState.Own:
                        // Own-contribution uplift reports only the count, for example "7 employee
                        // pensions uplifted To own defined contribution.".
                        strMessage = intRowsAffected + " employee pensions uplifted To own defined contribution.";
                        break;
                    case GalneRen.AutoEnrolment.Enums.AERateUpliftState.LegacyUplift:
                    case GalneRen.AutoEnrolment.Enums.AERateUpliftState.TotalContribution:

                        // The rates are read again from the checked radio button, so they match
                        // the ones just sent to the update, provided the selection has not changed
                        // in between.
                        ReturnPensionContributions(ref dblEmployeeContributionFrom, ref dblEmployeeContributionTo, ref dblEmployerContributionFrom, ref dblEmployerContributionTo);

                        // The doubles are joined with their default text form, not the two-decimal
                        // form. For example, with 12 rows and rates 1, 3, 1 and 2 the text reads
                        // "12 employee pensions uplifted from 1% to 3% employee contribution and
                        // from 1% to 2% employer contribution.", and a rate of 0.8 appears as
                        // "0.8".
                        strMessage = intRowsAffected  + " employee pensions uplifted from " + dblEmployeeContributionFrom + "% to " + dblEmployeeContributionTo + "% employee contribution and from " + dblEmployerContributionFrom + "% to " + dblEmployerContributionTo + "% employer contribution.";

                        break;
                    default:
                        break;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return strMessage;
        }
        /// <summary>
        /// Method to uplift pension contributions
        /// </summary>
        /// <param name="intPKPensionFund">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void UpliftPensionContributions(int intPKPensionFund)
        {
            double dblEmployeeContributionFrom = 0;
            double dblEmployeeContributionTo = 0;
            double dblEmployerContributionFrom = 0;
            double dblEmployerContributionTo = 0;

            // Starts as NotSpecified, and intRowsAffected starts at 0. If the update below is
            // skipped, both values reach PopulateLabels unchanged from what the lookups set.
            GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState = GalneRen.AutoEnrolment.Enums.AERateUpliftState.NotSpecified;

            int intRowsAffected = 0;

            try
            {
                //Return the AE rate uplift state for the specified pension fund
                lngenmAERateUpliftState = ReturnAERateUpliftState();

                //Return the pension contribution rates specified
                ReturnPensionContributions(ref dblEmployeeContributionFrom, ref dblEmployeeContributionTo, ref dblEmployerContributionFrom, ref dblEmployerContributionTo);

                // Manual adjustment, which covers both the manual and the migration radio buttons,
                // writes nothing here. The affected-row count stays 0 and the user edits rows
                // later from the results grid. Every other state passes the four rates, the fund
                // key and the state to the business layer, which reports the count through the ref
                // argument.
                if (lngenmAERateUpliftState != GalneRen.AutoEnrolment.Enums.AERateUpliftState.ManualUplift)
                {
                    //Uplift pension contributions for employee and employer
                    BRASAVEL.clsEmployeePensionFund.UpdateEmployeePensionContribution(dblEmployeeContributionFrom, dblEmployeeContributionTo, dblEmployerContributionFrom, dblEmployerContributionTo, intPKPensionFund, lngenmAERateUpliftState, ref intRowsAffected);
                }

                //Reload the grid so the header reflects the pensions still requiring uplift
                PopulateDGV(intPKPensionFund);

                //Use out parameters from method to set header
                PopulateLabels(intRowsAffected, lngenmAERateUpliftState);
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Populate ref variables with contribution rates based on user input
        /// </summary>
        /// <param name="dblEmployeeContributionFrom">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <param name="dblEmployeeContributionTo">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <param name="dblEmployerContributionFrom">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <param name="dblEmployerContributionTo">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void ReturnPensionContributions(ref double dblEmployeeContributionFrom, ref double dblEmployeeContributionTo, ref double dblEmployerContributionFrom, ref double dblEmployerContributionTo)
        {
            GalneRen.Pensions.Functions.clsPension objPensions = new GalneRen.Pensions.Functions.clsPension();

            try
            {
                // The 5% option pairs the phase 1 rates with the phase 2 rates, and the 8% option
                // pairs the phase 1 rates with the phase 3 rates, each looked up for the fund's
                // calculation operation. The manual and migration options match no branch, so all
                // four ref values keep what the caller passed in, which is 0 in this form.
                if (rad5PercentTotalContribution.Checked)
                {
                    objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase1Start, _lngenmPensionCalculationOperation, ref dblEmployeeContributionFrom, ref dblEmployerContributionFrom);
                    objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase2Start, _lngenmPensionCalculationOperation, ref dblEmployeeContributionTo, ref dblEmployerContributionTo);
                }
                else if (rad8PercentTotalContribution.Checked)
                {
                    objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase1Start, _lngenmPensionCalculationOperation, ref dblEmployeeContributionFrom, ref dblEmployerContributionFrom);
                    objPensions.GetContributionRates(GalneRen.Pensions.Constants.AEPhasingDates.dtmPhase3Start, _lngenmPensionCalculationOperation, ref dblEmployeeContributionTo, ref dblEmployerContributionTo);
                }
                else if (radOwnDefinedContribution.Checked)
                {
                    // The own option parses the four boxes directly. Double.Parse throws on text
                    // that is not a number, and that exception is rethrown up to the main action
                    // handler, where it is shown.
                    dblEmployeeContributionFrom = Double.Parse(txtEEPensionContributionFrom.Text);
                    dblEmployeeContributionTo = Double.Parse(txtEEPensionContributionTo.Text);
                    dblEmployerContributionFrom = Double.Parse(txtERPensionContributionFrom.Text);
                    dblEmployerContributionTo = Double.Parse(txtERPensionContributionTo.Text);
                }
            }
            catch(Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Return AERateUpliftState based on internal context
        /// </summary>
        /// <returns>AERateUpliftState - Returns an enumerated value as a result of the lookup matrix</returns>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private GalneRen.AutoEnrolment.Enums.AERateUpliftState ReturnAERateUpliftState()
        {

            // A new enum value here is its zero value. It is returned unchanged if no radio button
            // is checked.
            GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState = new GalneRen.AutoEnrolment.Enums.AERateUpliftState();

            try
            {
                if (rad5PercentTotalContribution.Checked)
                {
                    lngenmAERateUpliftState = GalneRen.AutoEnrolment.Enums.AERateUpliftState.LegacyUplift;
                }
                else if (rad8PercentTotalContribution.Checked)
                {
                    lngenmAERateUpliftState = GalneRen.AutoEnrolment.Enums.AERateUpliftState.TotalContribution;
                }
                else if (radManualAdjust.Checked || radNotUpliftedFromMigration.Checked)
                {
                    // Both the manual option and the migration option map to ManualUplift, so both
                    // skip the automatic update and both get the "uplifted manually." header.
                    lngenmAERateUpliftState = GalneRen.AutoEnrolment.Enums.AERateUpliftState.ManualUplift;
                }
                else if (radOwnDefinedContribution.Checked)
                {
                    lngenmAERateUpliftState = GalneRen.AutoEnrolment.Enums.AERateUpliftState.Own;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return lngenmAERateUpliftState;
        }
        /// <summary>
        /// Show warning relating to relief at source
        /// </summary>
        /// <param name="dblEmployeeContribution">Execution context - (Required) Supported execution context(s): client and non-client</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void ShowReliefAtSourceWarning(double dblEmployeeContribution)
        {
            // The warning's visibility changes only for funds whose operation is
            // BasicRateTaxRelief. For any other operation, the label keeps whatever visibility it
            // already had.
            try
            {
                //Should we be showing the warning
                if(_lngenmPensionCalculationOperation == GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.BasicRateTaxRelief)
                {
                    //If the number entered is whole or an exact half number then we need to show the warning
                    if(GalneRen.Generic.clsMath.IsWholeNumber(dblEmployeeContribution) || GalneRen.Generic.clsMath.IsExactHalfNumber(dblEmployeeContribution))
                    {
                        // The label is shown when either clsMath check passes on the entered
                        // value, and hidden otherwise.
                        lblReliefAtSourceWarning.Visible = true;
                    }
                    else
                    {
                        lblReliefAtSourceWarning.Visible = false;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// On validation of contribution input, display relief at source warning
        /// </summary>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionFrom_Validated(object sender, System.EventArgs e)
        {
            try
            {                
                // Validated runs after the box loses focus, by which time the Leave handler has
                // normalised the text. A parse failure is still caught here and shown as a
                // message. Only the two employee boxes are wired to this check.
                ShowReliefAtSourceWarning(Double.Parse(txtEEPensionContributionFrom.Text));
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// On validation of contribution input, display relief at source warning
        /// </summary>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void txtEEPensionContributionTo_Validated(object sender, System.EventArgs e)
        {
            try
            {
                // Same relief-at-source check as the employee "from" box, applied to the employee
                // "to" rate.
                ShowReliefAtSourceWarning(Double.Parse(txtEEPensionContributionTo.Text));
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }
        /// <summary>
        /// Enable UI based on current radio button state
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void rad5PercentTotalContribution_CheckedChanged(object sender, System.EventArgs e)
        {
            // Each radio button change re-runs EnableControls, which on the options step shows or
            // hides the own-percentage boxes.
            EnableControls();
        }
        /// <summary>
        /// Enable UI based on current radio button state
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void rad8PercentTotalContribution_CheckedChanged(object sender, System.EventArgs e)
        {
            EnableControls();
        }
        /// <summary>
        /// Enable UI based on current radio button state
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void radOwnDefinedContribution_CheckedChanged(object sender, System.EventArgs e)
        {
            EnableControls();
        }
        /// <summary>
        /// Enable UI based on current radio button state
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event arguments</param>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void cboPensionFund_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // A fund change re-runs EnableControls, which on the first step calls
            // EnableMainActionButton, so the Next button follows the selection.
            EnableControls();
        }
        /// <summary>
        /// The page number is the clicked button's caption parsed as an integer. For example,
        /// btnPage3 with text "3" gives 3. The cast throws if the sender is not a Button.
        /// </summary>
        private int GetSelectedPageNumber(object sender)
        {
            return System.Convert.ToInt32(((System.Windows.Forms.Button)sender).Text);
        }
        /// <summary>
        /// Decrement current page number and populate datagrid
        /// on click of previous button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPrevious_Click(System.Object sender, System.EventArgs e)
        {
            // Moves the stored page number down by one, for example from 3 to 2, then re-pages the
            // stored table.
            this._intPageNumber -= 1;
            PageDGV();
        }
        /// <summary>
        /// Increment current page number and populate datagrid
        /// on click of next button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnNext_Click(System.Object sender, System.EventArgs e)
        {
            // Moves the stored page number up by one, for example from 2 to 3, then re-pages the
            // stored table.
            this._intPageNumber += 1;
            PageDGV();
        }
        /// <summary>
        /// Set current page number and populate datagrid
        /// on click of Page 1 button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPage1_Click(System.Object sender, System.EventArgs e)
        {
            // The numbered buttons share one pattern: the button's caption becomes the stored page
            // number, and the stored table is paged again.
            this._intPageNumber = GetSelectedPageNumber(sender);
            PageDGV();
        }
        /// <summary>
        /// Set current page number and populate datagrid
        /// on click of Page 2 button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPage2_Click(System.Object sender, System.EventArgs e)
        {
            this._intPageNumber = GetSelectedPageNumber(sender);
            PageDGV();
        }
        /// <summary>
        /// Set current page number and populate datagrid
        /// on click of Page 3 button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPage3_Click(System.Object sender, System.EventArgs e)
        {
            this._intPageNumber = GetSelectedPageNumber(sender);
            PageDGV();
        }
        /// <summary>
        /// Set current page number and populate datagrid
        /// on click of Page 4 button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPage4_Click(System.Object sender, System.EventArgs e)
        {
            this._intPageNumber = GetSelectedPageNumber(sender);
            PageDGV();
        }
        /// <summary>
        /// Set current page number and populate datagrid
        /// on click of Page 5 button
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void btnPage5_Click(System.Object sender, System.EventArgs e)
        {
            this._intPageNumber = GetSelectedPageNumber(sender);
            PageDGV();
        }
        /// <summary>
        /// Populate List<int> with employee pension fund PKs on user
        /// selection to uplift their pension
        /// </summary>
        /// <exception cref="Exception">Thrown from any uncatchable code.</exception>
        private void PopulateEmployeePensionFundListFromDGV()
        {
            // A fresh list is built on every call, so keys from an earlier edit session are not
            // carried over.
            try
            {
                //Create new list every time a new populate is attempted
                _lstPKEmployeePensionFund = new System.Collections.Generic.List<int>();

                //Iterate the datagridview for a user selection
                foreach (System.Windows.Forms.DataGridViewRow dgvRow in dgvEmployeesRequiringUplift.Rows)
                {
                    // Convert.ToBoolean on a null cell value gives false, so rows whose tick-box
                    // was never touched are skipped.
                    if (Convert.ToBoolean(dgvRow.Cells["colSelect"].Value))
                    {
                        // The key column's value is converted to int. A null value would give 0.
                        _lstPKEmployeePensionFund.Add(Convert.ToInt32(dgvRow.Cells["lngPKEmployeePensionFund"].Value));
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Like the other radio buttons, this re-runs EnableControls so the own-percentage panel
        /// hides when this option is chosen.
        /// </summary>
        private void radManualAdjust_CheckedChanged(object sender, System.EventArgs e)
        {
            EnableControls();
        }

        private void btnBack_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Steps back by one enum value, for example from the results step to the options
                // step, and then re-enters that step through NavigateWizard. Going back to the
                // first step refills the fund combo box.
                _lngenmUpliftWizardNavigation = _lngenmUpliftWizardNavigation - 1;
                NavigateWizard(_lngenmUpliftWizardNavigation);
            }
            catch (Exception ex)
            {
                objMessage = new NORMEVEX.Message.clsMessage();
                objMessage.DisplayExceptionError(ex);
            }
        }

        /// <summary>
        /// Same re-run of EnableControls for the migration option, which maps to a manual uplift.
        /// </summary>
        private void radNotUpliftedFromMigration_CheckedChanged(object sender, System.EventArgs e)
        {
            EnableControls();
        }
		#endregion

		#region Windows custom code
        //Required by the Microsoft Windows Form Designer
        private System.ComponentModel.IContainer components = null;

        //Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            // Components in the designer container are disposed only on an explicit dispose, and
            // the base form then releases its own resources.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //NOTE: The following procedure is required by the Microsoft Windows Form Designer
        //It can be modified using the Microsoft Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAEUpliftPercentages));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            this.txtERPensionContributionFrom = new System.Windows.Forms.TextBox();
            this.pnlUpliftOptions = new System.Windows.Forms.Panel();
            this.radNotUpliftedFromMigration = new System.Windows.Forms.RadioButton();
            this.radManualAdjust = new System.Windows.Forms.RadioButton();
            this.pnlOwnContributions = new System.Windows.Forms.Panel();
            this.txtEEPensionContributionTo = new System.Windows.Forms.TextBox();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.lblReliefAtSourceWarning = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.txtEEPensionContributionFrom = new System.Windows.Forms.TextBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.txtERPensionContributionTo = new System.Windows.Forms.TextBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.radOwnDefinedContribution = new System.Windows.Forms.RadioButton();
            this.rad8PercentTotalContribution = new System.Windows.Forms.RadioButton();
            this.rad5PercentTotalContribution = new System.Windows.Forms.RadioButton();
            this.Label1 = new System.Windows.Forms.Label();
            this.pnlEmployeesUplifted = new System.Windows.Forms.Panel();
            this.pnlLoading = new System.Windows.Forms.Panel();
            this.lblMessage1 = new System.Windows.Forms.Label();
            this.lblImage = new System.Windows.Forms.Label();
            this.dgvEmployeesRequiringUplift = new System.Windows.Forms.DataGridView();
            this.pnlFooter = new System.Windows.Forms.Panel();
            this.btnBack = new System.Windows.Forms.Button();
            this.pnlPaging = new System.Windows.Forms.Panel();
            this.btnPage5 = new System.Windows.Forms.Button();
            this.btnNext = new System.Windows.Forms.Button();
            this.btnPage4 = new System.Windows.Forms.Button();
            this.btnPrevious = new System.Windows.Forms.Button();
            this.btnPage3 = new System.Windows.Forms.Button();
            this.btnPage1 = new System.Windows.Forms.Button();
            this.btnPage2 = new System.Windows.Forms.Button();
            this.cboPageSize = new System.Windows.Forms.ComboBox();
            this.pnlHR = new System.Windows.Forms.Panel();
            this.btnMainAction = new System.Windows.Forms.Button();
            this.btnClose = new System.Windows.Forms.Button();
            this.cboPensionFund = new System.Windows.Forms.ComboBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.lblHeaderTitle = new System.Windows.Forms.Label();
            this.pnlHeader = new System.Windows.Forms.Panel();
            this.pnlPensionFund = new System.Windows.Forms.Panel();
            this.pnlHeaderUpliftInformation = new System.Windows.Forms.Panel();
            this.lblRowsAffected = new System.Windows.Forms.Label();
            this.lblPensionsNotUplifted = new System.Windows.Forms.Label();
            this.pnlUpliftOptions.SuspendLayout();
            this.pnlOwnContributions.SuspendLayout();
            this.pnlEmployeesUplifted.SuspendLayout();
            this.pnlLoading.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvEmployeesRequiringUplift)).BeginInit();
            this.pnlFooter.SuspendLayout();
            this.pnlPaging.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlPensionFund.SuspendLayout();
            this.pnlHeaderUpliftInformation.SuspendLayout();
            this.SuspendLayout();
            // 
            // txtERPensionContributionFrom
            // 
            this.txtERPensionContributionFrom.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtERPensionContributionFrom.Location = new System.Drawing.Point(68, 51);
            this.txtERPensionContributionFrom.MaxLength = 5;
            this.txtERPensionContributionFrom.Name = "txtERPensionContributionFrom";
            this.txtERPensionContributionFrom.Size = new System.Drawing.Size(45, 23);
            this.txtERPensionContributionFrom.TabIndex = 118;
            this.txtERPensionContributionFrom.Text = "1.00";
            this.txtERPensionContributionFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtERPensionContributionFrom.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtERPensionContributionFrom_KeyPress);
            this.txtERPensionContributionFrom.Leave += new System.EventHandler(this.txtERPensionContributionFrom_Leave);
            // 
            // pnlUpliftOptions
            // 
            this.pnlUpliftOptions.Controls.Add(this.radNotUpliftedFromMigration);
            this.pnlUpliftOptions.Controls.Add(this.radManualAdjust);
            this.pnlUpliftOptions.Controls.Add(this.pnlOwnContributions);
            this.pnlUpliftOptions.Controls.Add(this.radOwnDefinedContribution);
            this.pnlUpliftOptions.Controls.Add(this.rad8PercentTotalContribution);
            this.pnlUpliftOptions.Controls.Add(this.rad5PercentTotalContribution);
            this.pnlUpliftOptions.Controls.Add(this.Label1);
            this.pnlUpliftOptions.Location = new System.Drawing.Point(19, 86);
            this.pnlUpliftOptions.Name = "pnlUpliftOptions";
            this.pnlUpliftOptions.Size = new System.Drawing.Size(934, 437);
            this.pnlUpliftOptions.TabIndex = 98;
            this.pnlUpliftOptions.Tag = "";
            this.pnlUpliftOptions.Visible = false;
            // 
            // radNotUpliftedFromMigration
            // 
            this.radNotUpliftedFromMigration.AutoSize = true;
            this.radNotUpliftedFromMigration.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.radNotUpliftedFromMigration.Location = new System.Drawing.Point(23, 166);
            this.radNotUpliftedFromMigration.Name = "radNotUpliftedFromMigration";
            this.radNotUpliftedFromMigration.Size = new System.Drawing.Size(424, 24);
            this.radNotUpliftedFromMigration.TabIndex = 109;
            this.radNotUpliftedFromMigration.Tag = "h5";
            this.radNotUpliftedFromMigration.Text = "Employee Pension Funds not Uplifted in Year End Migration.";
            this.radNotUpliftedFromMigration.UseVisualStyleBackColor = true;
            this.radNotUpliftedFromMigration.CheckedChanged += new System.EventHandler(this.radNotUpliftedFromMigration_CheckedChanged);
            // 
            // radManualAdjust
            // 
            this.radManualAdjust.AutoSize = true;
            this.radManualAdjust.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.radManualAdjust.Location = new System.Drawing.Point(23, 136);
            this.radManualAdjust.Name = "radManualAdjust";
            this.radManualAdjust.Size = new System.Drawing.Size(303, 24);
            this.radManualAdjust.TabIndex = 108;
            this.radManualAdjust.Tag = "h5";
            this.radManualAdjust.Text = "Manually Adjust Employee Pension Funds.";
            this.radManualAdjust.UseVisualStyleBackColor = true;
            this.radManualAdjust.CheckedChanged += new System.EventHandler(this.radManualAdjust_CheckedChanged);
            // 
            // pnlOwnContributions
            // 
            this.pnlOwnContributions.Controls.Add(this.txtEEPensionContributionTo);
            this.pnlOwnContributions.Controls.Add(this.label10);
            this.pnlOwnContributions.Controls.Add(this.label9);
            this.pnlOwnContributions.Controls.Add(this.lblReliefAtSourceWarning);
            this.pnlOwnContributions.Controls.Add(this.txtERPensionContributionFrom);
            this.pnlOwnContributions.Controls.Add(this.Label8);
            this.pnlOwnContributions.Controls.Add(this.Label7);
            this.pnlOwnContributions.Controls.Add(this.Label6);
            this.pnlOwnContributions.Controls.Add(this.txtEEPensionContributionFrom);
            this.pnlOwnContributions.Controls.Add(this.Label5);
            this.pnlOwnContributions.Controls.Add(this.Label4);
            this.pnlOwnContributions.Controls.Add(this.txtERPensionContributionTo);
            this.pnlOwnContributions.Controls.Add(this.Label2);
            this.pnlOwnContributions.Location = new System.Drawing.Point(20, 222);
            this.pnlOwnContributions.Name = "pnlOwnContributions";
            this.pnlOwnContributions.Size = new System.Drawing.Size(572, 115);
            this.pnlOwnContributions.TabIndex = 107;
            this.pnlOwnContributions.Tag = "";
            // 
            // txtEEPensionContributionTo
            // 
            this.txtEEPensionContributionTo.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtEEPensionContributionTo.Location = new System.Drawing.Point(408, 14);
            this.txtEEPensionContributionTo.MaxLength = 5;
            this.txtEEPensionContributionTo.Name = "txtEEPensionContributionTo";
            this.txtEEPensionContributionTo.Size = new System.Drawing.Size(45, 23);
            this.txtEEPensionContributionTo.TabIndex = 122;
            this.txtEEPensionContributionTo.Text = "3.00";
            this.txtEEPensionContributionTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtEEPensionContributionTo.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtEEPensionContributionTo_KeyPress);
            this.txtEEPensionContributionTo.Leave += new System.EventHandler(this.txtEEPensionContributionTo_Leave);
            this.txtEEPensionContributionTo.Validated += new System.EventHandler(this.txtEEPensionContributionTo_Validated);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.label10.Location = new System.Drawing.Point(116, 55);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(16, 13);
            this.label10.TabIndex = 121;
            this.label10.Tag = "";
            this.label10.Text = "%";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.label9.Location = new System.Drawing.Point(116, 19);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(16, 13);
            this.label9.TabIndex = 120;
            this.label9.Tag = "";
            this.label9.Text = "%";
            // 
            // lblReliefAtSourceWarning
            // 
            this.lblReliefAtSourceWarning.AutoSize = true;
            this.lblReliefAtSourceWarning.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.lblReliefAtSourceWarning.ForeColor = System.Drawing.Color.Red;
            this.lblReliefAtSourceWarning.Location = new System.Drawing.Point(19, 81);
            this.lblReliefAtSourceWarning.Name = "lblReliefAtSourceWarning";
            this.lblReliefAtSourceWarning.Size = new System.Drawing.Size(433, 20);
            this.lblReliefAtSourceWarning.TabIndex = 119;
            this.lblReliefAtSourceWarning.Tag = "";
            this.lblReliefAtSourceWarning.Text = "Have you adjusted Employee Contributions for Relief at Source?";
            this.lblReliefAtSourceWarning.Visible = false;
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.Label8.Location = new System.Drawing.Point(19, 50);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(43, 20);
            this.Label8.TabIndex = 117;
            this.Label8.Tag = "h5";
            this.Label8.Text = "From";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.Label7.Location = new System.Drawing.Point(19, 14);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(43, 20);
            this.Label7.TabIndex = 116;
            this.Label7.Tag = "h5";
            this.Label7.Text = "From";
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.Label6.Location = new System.Drawing.Point(151, 15);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(239, 20);
            this.Label6.TabIndex = 115;
            this.Label6.Tag = "h5";
            this.Label6.Text = "Employee Pension Contribution to ";
            // 
            // txtEEPensionContributionFrom
            // 
            this.txtEEPensionContributionFrom.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtEEPensionContributionFrom.Location = new System.Drawing.Point(68, 15);
            this.txtEEPensionContributionFrom.MaxLength = 5;
            this.txtEEPensionContributionFrom.Name = "txtEEPensionContributionFrom";
            this.txtEEPensionContributionFrom.Size = new System.Drawing.Size(45, 23);
            this.txtEEPensionContributionFrom.TabIndex = 114;
            this.txtEEPensionContributionFrom.Text = "1.00";
            this.txtEEPensionContributionFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtEEPensionContributionFrom.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtEEPensionContributionFrom_KeyPress);
            this.txtEEPensionContributionFrom.Leave += new System.EventHandler(this.txtEEPensionContributionFrom_Leave);
            this.txtEEPensionContributionFrom.Validated += new System.EventHandler(this.txtEEPensionContributionFrom_Validated);
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.Label5.Location = new System.Drawing.Point(459, 55);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(16, 13);
            this.Label5.TabIndex = 112;
            this.Label5.Tag = "";
            this.Label5.Text = "%";
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.Label4.Location = new System.Drawing.Point(459, 19);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(16, 13);
            this.Label4.TabIndex = 111;
            this.Label4.Tag = "";
            this.Label4.Text = "%";
            // 
            // txtERPensionContributionTo
            // 
            this.txtERPensionContributionTo.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtERPensionContributionTo.Location = new System.Drawing.Point(408, 51);
            this.txtERPensionContributionTo.MaxLength = 5;
            this.txtERPensionContributionTo.Name = "txtERPensionContributionTo";
            this.txtERPensionContributionTo.Size = new System.Drawing.Size(43, 23);
            this.txtERPensionContributionTo.TabIndex = 110;
            this.txtERPensionContributionTo.Text = "2.00";
            this.txtERPensionContributionTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtERPensionContributionTo.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtERPensionContributionTo_KeyPress);
            this.txtERPensionContributionTo.Leave += new System.EventHandler(this.txtERPensionContributionTo_Leave);
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.Label2.Location = new System.Drawing.Point(151, 50);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(232, 20);
            this.Label2.TabIndex = 108;
            this.Label2.Tag = "h5";
            this.Label2.Text = "Employer Pension Contribution to";
            // 
            // radOwnDefinedContribution
            // 
            this.radOwnDefinedContribution.AutoSize = true;
            this.radOwnDefinedContribution.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.radOwnDefinedContribution.Location = new System.Drawing.Point(23, 196);
            this.radOwnDefinedContribution.Name = "radOwnDefinedContribution";
            this.radOwnDefinedContribution.Size = new System.Drawing.Size(310, 24);
            this.radOwnDefinedContribution.TabIndex = 94;
            this.radOwnDefinedContribution.Tag = "h5";
            this.radOwnDefinedContribution.Text = "Increase to my Own Defined Contributions.";
            this.radOwnDefinedContribution.UseVisualStyleBackColor = true;
            this.radOwnDefinedContribution.CheckedChanged += new System.EventHandler(this.radOwnDefinedContribution_CheckedChanged);
            // 
            // rad8PercentTotalContribution
            // 
            this.rad8PercentTotalContribution.AutoSize = true;
            this.rad8PercentTotalContribution.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.rad8PercentTotalContribution.Location = new System.Drawing.Point(23, 106);
            this.rad8PercentTotalContribution.Name = "rad8PercentTotalContribution";
            this.rad8PercentTotalContribution.Size = new System.Drawing.Size(643, 24);
            this.rad8PercentTotalContribution.TabIndex = 93;
            this.rad8PercentTotalContribution.Tag = "h5";
            this.rad8PercentTotalContribution.Text = "Increase from Current Basic Legal Minimum (2% Total Contribution) to 8% Total Cont" +
    "ribution.";
            this.rad8PercentTotalContribution.UseVisualStyleBackColor = true;
            this.rad8PercentTotalContribution.CheckedChanged += new System.EventHandler(this.rad8PercentTotalContribution_CheckedChanged);
            // 
            // rad5PercentTotalContribution
            // 
            this.rad5PercentTotalContribution.AutoSize = true;
            this.rad5PercentTotalContribution.Checked = true;
            this.rad5PercentTotalContribution.Font = new System.Drawing.Font("Segoe UI", 11F);
            this.rad5PercentTotalContribution.Location = new System.Drawing.Point(23, 76);
            this.rad5PercentTotalContribution.Name = "rad5PercentTotalContribution";
            this.rad5PercentTotalContribution.Size = new System.Drawing.Size(643, 24);
            this.rad5PercentTotalContribution.TabIndex = 92;
            this.rad5PercentTotalContribution.TabStop = true;
            this.rad5PercentTotalContribution.Tag = "h5";
            this.rad5PercentTotalContribution.Text = "Increase from Current Basic Legal Minimum (2% Total Contribution) to 5% Total Cont" +
    "ribution.";
            this.rad5PercentTotalContribution.UseVisualStyleBackColor = true;
            this.rad5PercentTotalContribution.CheckedChanged += new System.EventHandler(this.rad5PercentTotalContribution_CheckedChanged);
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Font = new System.Drawing.Font("Segoe UI", 15F);
            this.Label1.Location = new System.Drawing.Point(12, 33);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(493, 28);
            this.Label1.TabIndex = 91;
            this.Label1.Tag = "h2";
            this.Label1.Text = "How do you want to uplift the minimum contributions?";
            // 
            // pnlEmployeesUplifted
            // 
            this.pnlEmployeesUplifted.AutoScroll = true;
            this.pnlEmployeesUplifted.Controls.Add(this.pnlLoading);
            this.pnlEmployeesUplifted.Controls.Add(this.dgvEmployeesRequiringUplift);
            this.pnlEmployeesUplifted.Location = new System.Drawing.Point(2, 166);
            this.pnlEmployeesUplifted.Name = "pnlEmployeesUplifted";
            this.pnlEmployeesUplifted.Size = new System.Drawing.Size(1006, 413);
            this.pnlEmployeesUplifted.TabIndex = 98;
            this.pnlEmployeesUplifted.Tag = "";
            this.pnlEmployeesUplifted.Visible = false;
            // 
            // pnlLoading
            // 
            this.pnlLoading.Controls.Add(this.lblMessage1);
            this.pnlLoading.Controls.Add(this.lblImage);
            this.pnlLoading.Location = new System.Drawing.Point(166, 26);
            this.pnlLoading.Name = "pnlLoading";
            this.pnlLoading.Size = new System.Drawing.Size(654, 277);
            this.pnlLoading.TabIndex = 133;
            this.pnlLoading.Visible = false;
            // 
            // lblMessage1
            // 
            this.lblMessage1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage1.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage1.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblMessage1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage1.Location = new System.Drawing.Point(85, 191);
            this.lblMessage1.Name = "lblMessage1";
            this.lblMessage1.Size = new System.Drawing.Size(482, 34);
            this.lblMessage1.TabIndex = 133;
            this.lblMessage1.Tag = "nostyle";
            this.lblMessage1.Text = "Process Complete";
            this.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblMessage1.Visible = false;
            // 
            // lblImage
            // 
            this.lblImage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblImage.Image = ((System.Drawing.Image)(resources.GetObject("lblImage.Image")));
            this.lblImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.lblImage.Location = new System.Drawing.Point(79, 19);
            this.lblImage.Name = "lblImage";
            this.lblImage.Size = new System.Drawing.Size(488, 152);
            this.lblImage.TabIndex = 132;
            // 
            // dgvEmployeesRequiringUplift
            // 
            this.dgvEmployeesRequiringUplift.AllowUserToAddRows = false;
            this.dgvEmployeesRequiringUplift.AllowUserToDeleteRows = false;
            this.dgvEmployeesRequiringUplift.AllowUserToResizeColumns = false;
            this.dgvEmployeesRequiringUplift.AllowUserToResizeRows = false;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(238)))), ((int)(((byte)(238)))), ((int)(((byte)(238)))));
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ControlDark;
            this.dgvEmployeesRequiringUplift.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.dgvEmployeesRequiringUplift.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.dgvEmployeesRequiringUplift.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells;
            this.dgvEmployeesRequiringUplift.BackgroundColor = System.Drawing.Color.White;
            this.dgvEmployeesRequiringUplift.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.dgvEmployeesRequiringUplift.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None;
            this.dgvEmployeesRequiringUplift.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dgvEmployeesRequiringUplift.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.dgvEmployeesRequiringUplift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dgvEmployeesRequiringUplift.DefaultCellStyle = dataGridViewCellStyle3;
            this.dgvEmployeesRequiringUplift.Location = new System.Drawing.Point(21, 3);
            this.dgvEmployeesRequiringUplift.Name = "dgvEmployeesRequiringUplift";
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dgvEmployeesRequiringUplift.RowHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.dgvEmployeesRequiringUplift.RowHeadersVisible = false;
            dataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.ControlDark;
            this.dgvEmployeesRequiringUplift.RowsDefaultCellStyle = dataGridViewCellStyle5;
            this.dgvEmployeesRequiringUplift.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvEmployeesRequiringUplift.Size = new System.Drawing.Size(930, 387);
            this.dgvEmployeesRequiringUplift.TabIndex = 132;
            this.dgvEmployeesRequiringUplift.Visible = false;
            // 
            // pnlFooter
            // 
            this.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pnlFooter.Controls.Add(this.btnBack);
            this.pnlFooter.Controls.Add(this.pnlPaging);
            this.pnlFooter.Controls.Add(this.pnlHR);
            this.pnlFooter.Controls.Add(this.btnMainAction);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlFooter.Location = new System.Drawing.Point(0, 582);
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new System.Drawing.Size(1006, 80);
            this.pnlFooter.TabIndex = 96;
            // 
            // btnBack
            // 
            this.btnBack.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnBack.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnBack.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnBack.Enabled = false;
            this.btnBack.FlatAppearance.BorderSize = 0;
            this.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnBack.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnBack.ForeColor = System.Drawing.Color.White;
            this.btnBack.Location = new System.Drawing.Point(491, 20);
            this.btnBack.Name = "btnBack";
            this.btnBack.Size = new System.Drawing.Size(158, 42);
            this.btnBack.TabIndex = 196;
            this.btnBack.Tag = "MainAction";
            this.btnBack.Text = "Back";
            this.btnBack.UseVisualStyleBackColor = false;
            this.btnBack.Click += new System.EventHandler(this.btnBack_Click);
            // 
            // pnlPaging
            // 
            this.pnlPaging.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlPaging.Controls.Add(this.btnPage5);
            this.pnlPaging.Controls.Add(this.btnNext);
            this.pnlPaging.Controls.Add(this.btnPage4);
            this.pnlPaging.Controls.Add(this.btnPrevious);
            this.pnlPaging.Controls.Add(this.btnPage3);
            this.pnlPaging.Controls.Add(this.btnPage1);
            this.pnlPaging.Controls.Add(this.btnPage2);
            this.pnlPaging.Controls.Add(this.cboPageSize);
            this.pnlPaging.Location = new System.Drawing.Point(29, 25);
            this.pnlPaging.Name = "pnlPaging";
            this.pnlPaging.Size = new System.Drawing.Size(319, 37);
            this.pnlPaging.TabIndex = 195;
            this.pnlPaging.Visible = false;
            // 
            // btnPage5
            // 
            this.btnPage5.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPage5.BackColor = System.Drawing.Color.White;
            this.btnPage5.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPage5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPage5.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPage5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnPage5.Location = new System.Drawing.Point(247, 3);
            this.btnPage5.Name = "btnPage5";
            this.btnPage5.Size = new System.Drawing.Size(30, 30);
            this.btnPage5.TabIndex = 117;
            this.btnPage5.Text = "5";
            this.btnPage5.UseVisualStyleBackColor = false;
            this.btnPage5.Click += new System.EventHandler(this.btnPage5_Click);
            // 
            // btnNext
            // 
            this.btnNext.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnNext.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnNext.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnNext.FlatAppearance.BorderSize = 0;
            this.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnNext.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnNext.ForeColor = System.Drawing.Color.White;
            this.btnNext.Location = new System.Drawing.Point(283, 3);
            this.btnNext.Name = "btnNext";
            this.btnNext.Size = new System.Drawing.Size(33, 30);
            this.btnNext.TabIndex = 10;
            this.btnNext.Text = ">>";
            this.btnNext.UseVisualStyleBackColor = false;
            this.btnNext.Click += new System.EventHandler(this.btnNext_Click);
            // 
            // btnPage4
            // 
            this.btnPage4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPage4.BackColor = System.Drawing.Color.White;
            this.btnPage4.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPage4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPage4.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPage4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnPage4.Location = new System.Drawing.Point(211, 3);
            this.btnPage4.Name = "btnPage4";
            this.btnPage4.Size = new System.Drawing.Size(30, 30);
            this.btnPage4.TabIndex = 116;
            this.btnPage4.Text = "4";
            this.btnPage4.UseVisualStyleBackColor = false;
            this.btnPage4.Click += new System.EventHandler(this.btnPage4_Click);
            // 
            // btnPrevious
            // 
            this.btnPrevious.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPrevious.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnPrevious.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPrevious.FlatAppearance.BorderSize = 0;
            this.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPrevious.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPrevious.ForeColor = System.Drawing.Color.White;
            this.btnPrevious.Location = new System.Drawing.Point(64, 3);
            this.btnPrevious.Name = "btnPrevious";
            this.btnPrevious.Size = new System.Drawing.Size(33, 30);
            this.btnPrevious.TabIndex = 9;
            this.btnPrevious.Text = "<<";
            this.btnPrevious.UseVisualStyleBackColor = false;
            this.btnPrevious.Click += new System.EventHandler(this.btnPrevious_Click);
            // 
            // btnPage3
            // 
            this.btnPage3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPage3.BackColor = System.Drawing.Color.White;
            this.btnPage3.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPage3.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPage3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnPage3.Location = new System.Drawing.Point(175, 3);
            this.btnPage3.Name = "btnPage3";
            this.btnPage3.Size = new System.Drawing.Size(30, 30);
            this.btnPage3.TabIndex = 115;
            this.btnPage3.Text = "3";
            this.btnPage3.UseVisualStyleBackColor = false;
            this.btnPage3.Click += new System.EventHandler(this.btnPage3_Click);
            // 
            // btnPage1
            // 
            this.btnPage1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPage1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnPage1.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPage1.FlatAppearance.BorderSize = 0;
            this.btnPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPage1.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPage1.ForeColor = System.Drawing.Color.White;
            this.btnPage1.Location = new System.Drawing.Point(103, 3);
            this.btnPage1.Name = "btnPage1";
            this.btnPage1.Size = new System.Drawing.Size(30, 30);
            this.btnPage1.TabIndex = 8;
            this.btnPage1.Text = "1";
            this.btnPage1.UseVisualStyleBackColor = false;
            this.btnPage1.Click += new System.EventHandler(this.btnPage1_Click);
            // 
            // btnPage2
            // 
            this.btnPage2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPage2.BackColor = System.Drawing.Color.White;
            this.btnPage2.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnPage2.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.btnPage2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnPage2.Location = new System.Drawing.Point(139, 3);
            this.btnPage2.Name = "btnPage2";
            this.btnPage2.Size = new System.Drawing.Size(30, 30);
            this.btnPage2.TabIndex = 114;
            this.btnPage2.Text = "2";
            this.btnPage2.UseVisualStyleBackColor = false;
            this.btnPage2.Click += new System.EventHandler(this.btnPage2_Click);
            // 
            // cboPageSize
            // 
            this.cboPageSize.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cboPageSize.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.cboPageSize.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.cboPageSize.FormattingEnabled = true;
            this.cboPageSize.Items.AddRange(new object[] {
            "25",
            "50",
            "75",
            "100",
            "125",
            "150",
            "175",
            "200"});
            this.cboPageSize.Location = new System.Drawing.Point(8, 6);
            this.cboPageSize.MinimumSize = new System.Drawing.Size(50, 0);
            this.cboPageSize.Name = "cboPageSize";
            this.cboPageSize.Size = new System.Drawing.Size(50, 23);
            this.cboPageSize.TabIndex = 59;
            this.cboPageSize.SelectedIndexChanged += new System.EventHandler(this.cboPageSize_SelectedIndexChanged);
            // 
            // pnlHR
            // 
            this.pnlHR.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlHR.BackColor = System.Drawing.Color.LightGray;
            this.pnlHR.Location = new System.Drawing.Point(-11, 2);
            this.pnlHR.Name = "pnlHR";
            this.pnlHR.Size = new System.Drawing.Size(1038, 1);
            this.pnlHR.TabIndex = 13;
            this.pnlHR.Tag = "horizontalrule";
            // 
            // btnMainAction
            // 
            this.btnMainAction.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnMainAction.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnMainAction.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnMainAction.Enabled = false;
            this.btnMainAction.FlatAppearance.BorderSize = 0;
            this.btnMainAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnMainAction.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnMainAction.ForeColor = System.Drawing.Color.White;
            this.btnMainAction.Location = new System.Drawing.Point(655, 20);
            this.btnMainAction.Name = "btnMainAction";
            this.btnMainAction.Size = new System.Drawing.Size(158, 42);
            this.btnMainAction.TabIndex = 11;
            this.btnMainAction.Tag = "MainAction";
            this.btnMainAction.Text = "Next";
            this.btnMainAction.UseVisualStyleBackColor = false;
            this.btnMainAction.Click += new System.EventHandler(this.btnMainAction_Click);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.BackColor = System.Drawing.Color.White;
            this.btnClose.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnClose.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnClose.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.btnClose.Location = new System.Drawing.Point(823, 20);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(158, 42);
            this.btnClose.TabIndex = 7;
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Cancel";
            this.btnClose.UseVisualStyleBackColor = false;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // cboPensionFund
            // 
            this.cboPensionFund.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.cboPensionFund.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.cboPensionFund.FormattingEnabled = true;
            this.cboPensionFund.Location = new System.Drawing.Point(8, 77);
            this.cboPensionFund.MinimumSize = new System.Drawing.Size(50, 0);
            this.cboPensionFund.Name = "cboPensionFund";
            this.cboPensionFund.Size = new System.Drawing.Size(305, 23);
            this.cboPensionFund.TabIndex = 90;
            this.cboPensionFund.SelectedIndexChanged += new System.EventHandler(this.cboPensionFund_SelectedIndexChanged);
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Font = new System.Drawing.Font("Segoe UI", 15F);
            this.Label3.Location = new System.Drawing.Point(3, 32);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(688, 28);
            this.Label3.TabIndex = 91;
            this.Label3.Tag = "h3";
            this.Label3.Text = "Select the Pension Fund for which minumum contributions should be uplifted.";
            // 
            // lblHeaderTitle
            // 
            this.lblHeaderTitle.AutoSize = true;
            this.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent;
            this.lblHeaderTitle.Font = new System.Drawing.Font("Segoe UI", 19F);
            this.lblHeaderTitle.ForeColor = System.Drawing.Color.White;
            this.lblHeaderTitle.Location = new System.Drawing.Point(9, 18);
            this.lblHeaderTitle.Name = "lblHeaderTitle";
            this.lblHeaderTitle.Size = new System.Drawing.Size(734, 36);
            this.lblHeaderTitle.TabIndex = 25;
            this.lblHeaderTitle.Tag = "headertitle";
            this.lblHeaderTitle.Text = "Uplift the basic legal minimum contribution percentages for AE";
            this.lblHeaderTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // pnlHeader
            // 
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.pnlHeader.Controls.Add(this.lblHeaderTitle);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.MinimumSize = new System.Drawing.Size(60, 70);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(1006, 80);
            this.pnlHeader.TabIndex = 95;
            // 
            // pnlPensionFund
            // 
            this.pnlPensionFund.Controls.Add(this.Label3);
            this.pnlPensionFund.Controls.Add(this.cboPensionFund);
            this.pnlPensionFund.Location = new System.Drawing.Point(28, 90);
            this.pnlPensionFund.Name = "pnlPensionFund";
            this.pnlPensionFund.Size = new System.Drawing.Size(846, 338);
            this.pnlPensionFund.TabIndex = 97;
            this.pnlPensionFund.Tag = "";
            // 
            // pnlHeaderUpliftInformation
            // 
            this.pnlHeaderUpliftInformation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.pnlHeaderUpliftInformation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.pnlHeaderUpliftInformation.Controls.Add(this.lblPensionsNotUplifted);
            this.pnlHeaderUpliftInformation.Controls.Add(this.lblRowsAffected);
            this.pnlHeaderUpliftInformation.Location = new System.Drawing.Point(0, 81);
            this.pnlHeaderUpliftInformation.MinimumSize = new System.Drawing.Size(60, 70);
            this.pnlHeaderUpliftInformation.Name = "pnlHeaderUpliftInformation";
            this.pnlHeaderUpliftInformation.Size = new System.Drawing.Size(1006, 70);
            this.pnlHeaderUpliftInformation.TabIndex = 6239;
            this.pnlHeaderUpliftInformation.Tag = "nostyle";
            this.pnlHeaderUpliftInformation.Visible = false;
            // 
            // lblRowsAffected
            // 
            this.lblRowsAffected.AutoSize = true;
            this.lblRowsAffected.BackColor = System.Drawing.Color.Transparent;
            this.lblRowsAffected.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.lblRowsAffected.ForeColor = System.Drawing.Color.White;
            this.lblRowsAffected.Location = new System.Drawing.Point(15, 11);
            this.lblRowsAffected.Name = "lblRowsAffected";
            this.lblRowsAffected.Size = new System.Drawing.Size(735, 21);
            this.lblRowsAffected.TabIndex = 25;
            this.lblRowsAffected.Tag = "nostyle";
            this.lblRowsAffected.Text = "0 pensions uplifted from 0.8% to 2.4% employee contribution and from 1% to 2% empl" +
    "oyer contribution.";
            this.lblRowsAffected.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // lblPensionsNotUplifted
            // 
            this.lblPensionsNotUplifted.AutoSize = true;
            this.lblPensionsNotUplifted.BackColor = System.Drawing.Color.Transparent;
            this.lblPensionsNotUplifted.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.lblPensionsNotUplifted.ForeColor = System.Drawing.Color.White;
            this.lblPensionsNotUplifted.Location = new System.Drawing.Point(15, 39);
            this.lblPensionsNotUplifted.Name = "lblPensionsNotUplifted";
            this.lblPensionsNotUplifted.Size = new System.Drawing.Size(678, 21);
            this.lblPensionsNotUplifted.TabIndex = 26;
            this.lblPensionsNotUplifted.Tag = "nostyle";
            this.lblPensionsNotUplifted.Text = "0 employee pensions not uplifted. Select employees and click edit to uplift pensi" +
    "on contributions.";
            this.lblPensionsNotUplifted.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // frmAEUpliftPercentages
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1006, 662);
            this.Controls.Add(this.pnlHeaderUpliftInformation);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.Controls.Add(this.pnlPensionFund);
            this.Controls.Add(this.pnlUpliftOptions);
            this.Controls.Add(this.pnlEmployeesUplifted);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmAEUpliftPercentages";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Uplift Minimum Percentages for AE";
            this.Load += new System.EventHandler(this.frmAEUpliftPercentages_Load);
            this.pnlUpliftOptions.ResumeLayout(false);
            this.pnlUpliftOptions.PerformLayout();
            this.pnlOwnContributions.ResumeLayout(false);
            this.pnlOwnContributions.PerformLayout();
            this.pnlEmployeesUplifted.ResumeLayout(false);
            this.pnlLoading.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dgvEmployeesRequiringUplift)).EndInit();
            this.pnlFooter.ResumeLayout(false);
            this.pnlPaging.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlPensionFund.ResumeLayout(false);
            this.pnlPensionFund.PerformLayout();
            this.pnlHeaderUpliftInformation.ResumeLayout(false);
            this.pnlHeaderUpliftInformation.PerformLayout();
            this.ResumeLayout(false);

        }

		#endregion
}
}
