using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using BRASAVEL;
using clsDALFilters = DORVAVO.clsDALFilters;
using clsDALPensionFundFilters = DORVAVO.clsDALPensionFundFilters;
using DORVAVO.Datasets.Extended;
using NORMEVEX;
using NORMEVEX.Design;
using GalneRen.Generic.Enums;
using GalneRen.Payroll;
using GalneRen.Pensions.Enums;
using GalneRen.PL.DataGridView.Enums;
using GalneRen.Reports.Enums;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// The Auto Enrolment Control Centre: the companies before and after staging, and the auto
    /// enrolment letters that are due. From here the staging checklist and the letter editors of a
    /// company are opened, and the letters due are viewed, printed or emailed.
    /// </summary>
    public partial class frmGlobalAEControlCentre : Form
    {
        #region Variables

        /// <summary>
        /// The grids hold one page of this many rows; the screen has no paging buttons.
        /// </summary>
        private const int intROWS_PER_PAGE = 1000;

        private Message.clsMessage objMessage { get; set; }

        private clsDataGridView objPreStagingGrid { get; set; }

        private clsDataGridView objPostStagingGrid { get; set; }

        private dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dtPreStaging = new dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable();

        private dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtPostStaging = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();

        /// <summary>
        /// The letters due, as last read. The view, print and email actions run on this table.
        /// </summary>
        private dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();

        /// <summary>
        /// The letters due are read for every company.
        /// </summary>
        private clsSelectionGlobalAutoEnrolmentReport objLetterSelection = new clsSelectionGlobalAutoEnrolmentReport();

        #endregion

        #region Constructor

        public frmGlobalAEControlCentre()
        {
            InitializeComponent();

            objPreStagingGrid = CreateGrid(DataGridViewType.CompanyAutoEnrolmentStatus, dgvPreStaging);
            objPostStagingGrid = CreateGrid(DataGridViewType.CompanyAutoEnrolmentStatusPostStaging, dgvPostStaging);

            objLetterSelection.enmGlobalSelectionType = GlobalSelectionType.All;
            objLetterSelection.intReportID = ReportID.AutoEnrolmentLetter;

            lblUser.Text = clsGlobal.strCurrentUserDisplayName;
        }

        #endregion

        #region Methods

        private clsDataGridView CreateGrid(DataGridViewType venmDataGridViewType, DataGridView vdgvControl)
        {
            clsDataGridView objGrid = new clsDataGridView(venmDataGridViewType, vdgvControl, null, 1);

            objGrid.objDALPagingFilters = new clsDALFilters();
            objGrid.objDALPagingFilters.intPageNumber = 1;
            objGrid.objDALPagingFilters.intRowsPerPage = intROWS_PER_PAGE;
            objGrid.objDALPensionFundFilters = new clsDALPensionFundFilters();
            objGrid.objDALPensionFundFilters.enmCompanyAEStatus = CompanyAEStatus.All;

            return objGrid;
        }

        /// <summary>
        /// Reads the companies that have not yet staged, with their checklist progress.
        /// </summary>
        public bool PopulatePreStaging()
        {
            bool blnSuccess = true;

            try
            {
                dtPreStaging = new dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable();
                blnSuccess = objPreStagingGrid.PopulateCompanyAutoEnrolmentStatusDataGrid(objPreStagingGrid, ref dtPreStaging);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Reads the companies that have staged, with their pension and re-enrolment dates.
        /// </summary>
        public bool PopulatePostStaging()
        {
            bool blnSuccess = true;

            try
            {
                dtPostStaging = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();
                blnSuccess = objPostStagingGrid.PopulateCompanyAutoEnrolmentStatusPostStagingDataGrid(objPostStagingGrid, ref dtPostStaging);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Reads the auto enrolment letters that are due for every company.
        /// </summary>
        public bool PopulateLettersDue()
        {
            bool blnSuccess = true;
            string strPDFDirectory = "";
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            clsReport objReport = new clsReport();

            try
            {
                dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
                blnSuccess = objReport.GetAutoEnrolmentLettersDue(objLetterSelection, ref strPDFDirectory, ref dtLetters, ref lsBLLMessage);

                dgvLetters.DataSource = dtLetters;
                ShowLetterColumns();
                lblLettersCount.Text = dtLetters.Rows.Count + " letter(s) due";
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        /// <summary>
        /// The letters view has many columns; the grid shows the company, the employee and the letter.
        /// </summary>
        private void ShowLetterColumns()
        {
            string[] strVisible = { dtLetters.strCompanyNameColumn.ColumnName, dtLetters.strEmployeeForenamesColumn.ColumnName, dtLetters.strEmployeeSurnameColumn.ColumnName, dtLetters.strEmployeeEmailColumn.ColumnName, dtLetters.strLetterColumn.ColumnName };

            foreach (DataGridViewColumn dgvColumn in dgvLetters.Columns)
            {
                dgvColumn.Visible = strVisible.Contains(dgvColumn.Name);
            }
        }

        /// <summary>
        /// The company key of the row selected in a company grid, or 0 when no row is selected.
        /// </summary>
        public static int GetSelectedCompany(DataGridView vdgvControl)
        {
            int intPKCompany = 0;

            if (vdgvControl.CurrentRow != null && vdgvControl.CurrentRow.DataBoundItem is DataRowView)
            {
                DataRow drSelected = ((DataRowView)vdgvControl.CurrentRow.DataBoundItem).Row;

                if (drSelected.Table.Columns.Contains("lngPKCompany") && drSelected["lngPKCompany"] != DBNull.Value)
                {
                    intPKCompany = Convert.ToInt32(drSelected["lngPKCompany"]);
                }
            }

            return intPKCompany;
        }

        /// <summary>
        /// The keys the letters are sent by: each company once for its contact, each employee once
        /// for the employee.
        /// </summary>
        public static List<int> GetLetterRecipients(dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable vdtLetters, ReportAction venmReportAction)
        {
            if (venmReportAction == ReportAction.EmailCompany)
            {
                return vdtLetters.Select(l => l.lngPKCompany).Distinct().ToList();
            }
            else if (venmReportAction == ReportAction.EmailEmployee)
            {
                return vdtLetters.Select(l => l.lngPKEmployee).Distinct().ToList();
            }
            else
            {
                // Print and Window take all the letters as one report.
                return new List<int> { 0 };
            }
        }

        /// <summary>
        /// Views, prints or emails the letters due, then shows the outcome on the load panel and
        /// reads the letters again.
        /// </summary>
        public bool ProcessLetters(ReportAction venmReportAction)
        {
            bool blnSuccess = true;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            clsReport objReport = new clsReport();

            if (dtLetters.Rows.Count == 0)
            {
                MessageBox.Show("There are no letters due.", "Auto Enrolment Letters");
                return false;
            }

            ucLoadPanel.Visible = true;
            ucLoadPanel.processComplete("Processing letters", dtLetters.Rows.Count + " letter(s)", "");
            ucLoadPanel.Refresh();

            try
            {
                foreach (int intPK in GetLetterRecipients(dtLetters, venmReportAction))
                {
                    if (!objReport.ProcessLettersDue(intPK, objLetterSelection, dtLetters, venmReportAction, ref lsBLLMessage))
                    {
                        blnSuccess = false;
                    }
                }
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                lsBLLMessage.Add(new clsBLLMessage(exc.Message, clsEnum.enmMessageType.Error));
            }

            ucLoadPanel.ErrorList = lsBLLMessage;
            ucLoadPanel.processMessages(blnSuccess ? "Letters processed" : "Letters not processed");

            PopulateLettersDue();

            return blnSuccess;
        }

        private void SetFormStyle()
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        #endregion

        #region Events

        private void frmGlobalAEControlCentre_Load(object sender, EventArgs e)
        {
            this.SetFormStyle();
        }

        /// <summary>
        /// The companies are read once the window shows, so a reading error is reported over it.
        /// </summary>
        private void frmGlobalAEControlCentre_Shown(object sender, EventArgs e)
        {
            PopulatePreStaging();
        }

        private void tabControl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The other pages are read the first time they are shown; Refresh reads them again.
            if (tabControl.SelectedTab == tabPostStaging && dgvPostStaging.DataSource == null)
            {
                PopulatePostStaging();
            }
            else if (tabControl.SelectedTab == tabLetters && dgvLetters.DataSource == null)
            {
                PopulateLettersDue();
            }
        }

        private void btnRefreshPreStaging_Click(object sender, EventArgs e)
        {
            PopulatePreStaging();
        }

        private void btnRefreshPostStaging_Click(object sender, EventArgs e)
        {
            PopulatePostStaging();
        }

        private void btnRefreshLetters_Click(object sender, EventArgs e)
        {
            PopulateLettersDue();
        }

        private void btnStagingChecklist_Click(object sender, EventArgs e)
        {
            int intPKCompany = GetSelectedCompany(dgvPreStaging);

            if (intPKCompany > 0)
            {
                frmCompanyAEPreStagingPlan frmChecklist = new frmCompanyAEPreStagingPlan(intPKCompany, this);
                frmChecklist.ShowDialog();

                // The checklist saves its progress, which the grid shows.
                PopulatePreStaging();
            }
            else
            {
                MessageBox.Show("Select a company first.", "Staging Checklist");
            }
        }

        private void dgvPreStaging_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0)
            {
                btnStagingChecklist_Click(sender, e);
            }
        }

        private void btnCompanyLetters_Click(object sender, EventArgs e)
        {
            int intPKCompany = GetSelectedCompany(tabControl.SelectedTab == tabPostStaging ? dgvPostStaging : dgvPreStaging);

            if (intPKCompany > 0)
            {
                frmCompanyLetterEditor frmEditor = new frmCompanyLetterEditor(intPKCompany);
                frmEditor.ShowDialog();
            }
            else
            {
                MessageBox.Show("Select a company first.", "Company Letters");
            }
        }

        private void btnDefaultLetters_Click(object sender, EventArgs e)
        {
            frmGlobalDefaultLetterEditor frmEditor = new frmGlobalDefaultLetterEditor();
            frmEditor.ShowDialog();
        }

        private void btnViewLetters_Click(object sender, EventArgs e)
        {
            ProcessLetters(ReportAction.PrintPreview);
        }

        private void btnPrintLetters_Click(object sender, EventArgs e)
        {
            ProcessLetters(ReportAction.Print);
        }

        private void btnEmailCompanyContacts_Click(object sender, EventArgs e)
        {
            ProcessLetters(ReportAction.EmailCompany);
        }

        private void btnEmailEmployees_Click(object sender, EventArgs e)
        {
            ProcessLetters(ReportAction.EmailEmployee);
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion
    }
}
