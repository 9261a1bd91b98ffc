/*
 * Wraps a Windows Forms DataGridView together with its paging buttons and the filter and selection
 * objects used to fetch its rows. Each Populate method pulls rows from a business class into a
 * typed table or a list, binds them to the grid of the wrapper passed in, and then hides key
 * columns, renames and reorders headers and makes columns read-only. Some helpers act on this
 * instance's own dgvControl rather than on the grid passed in, so the caller's wrapper and this
 * one must share the same grid for those steps to reach the bound grid. Errors are caught only to
 * be rethrown, so most bool results are true whenever a method returns at all.
 * PopulateActivityDataGrid is the exception: it can return false, and it needs objDALPagingFilters
 * and objDALActivityFilters set before it is called.
 */
using GalneRen.PL.DataGridView.Enums;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using GalneRen.Pensions;
using GalneRen.Pensions.EnumConversion;
using clsEnumConversion = GalneRen.Pensions.EnumConversion.clsEnumConversion;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using System.Data;
using DORVAVO.Datasets.Standard;
using PdfSharp.Pdf;
using GalneRen.Generic;
using GalneRen.Payroll;
using GalneRen.WorkManagement.Enums;
using MessageBox = System.Windows.Forms.MessageBox;
using System.Diagnostics;

namespace NORMEVEX
{
    #region Data Grid View 

    public partial class clsDataGridView
    {

        /// <summary>
        /// The grid that the Populate methods and header helpers work on. The parameterised
        /// constructor or the property sets it; the parameterless constructor leaves it null.
        /// </summary>
        private System.Windows.Forms.DataGridView _dgvControl;
        public System.Windows.Forms.DataGridView dgvControl
        {
            get { return _dgvControl; }
            set { _dgvControl = value; }
        }

        /// <summary>
        /// Panel that SetPagingButtons searches for the paging buttons. When it is null, the
        /// constructor skips the lookup and every paging button stays null.
        /// </summary>
        private System.Windows.Forms.Control _pnlPaging;
        public System.Windows.Forms.Control pnlPaging
        {
            get { return _pnlPaging; }
            set { _pnlPaging = value; }
        }

        /// <summary>
        /// Paging buttons are found on pnlPaging by exact Name. Each one is null if the panel has
        /// no direct child Button with that name.
        /// </summary>
        private System.Windows.Forms.Button _btnPrevious;
        private System.Windows.Forms.Button btnPrevious
        {
            get { return _btnPrevious; }
            set { _btnPrevious = value; }
        }

        private System.Windows.Forms.Button _btnNext;
        private System.Windows.Forms.Button btnNext
        {
            get { return _btnNext; }
            set { _btnNext = value; }
        }

        private System.Windows.Forms.Button _btnPage1;
        private System.Windows.Forms.Button btnPage1
        {
            get { return _btnPage1; }
            set { _btnPage1 = value; }
        }

        private System.Windows.Forms.Button _btnPage2;
        private System.Windows.Forms.Button btnPage2
        {
            get { return _btnPage2; }
            set { _btnPage2 = value; }
        }

        private System.Windows.Forms.Button _btnPage3;
        private System.Windows.Forms.Button btnPage3
        {
            get { return _btnPage3; }
            set { _btnPage3 = value; }
        }

        private System.Windows.Forms.Button _btnPage4;
        private System.Windows.Forms.Button btnPage4
        {
            get { return _btnPage4; }
            set { _btnPage4 = value; }
        }

        private System.Windows.Forms.Button _btnPage5;
        private System.Windows.Forms.Button btnPage5
        {
            get { return _btnPage5; }
            set { _btnPage5 = value; }
        }

        private KeyValuePair<string, bool> _kvpDataTableSorting;
        public KeyValuePair<string, bool> kvpDataTableSorting
        {
            get { return _kvpDataTableSorting; }
            set { _kvpDataTableSorting = value; }
        }

        private int _intTotalNumberOfPages;
        public int intTotalNumberOfPages
        {
            get { return _intTotalNumberOfPages; }
            set { _intTotalNumberOfPages = value; }
        }

        private DataTable _dtDataSource;
        public DataTable dtDataSource
        {
            get { return _dtDataSource; }
            set { _dtDataSource = value; }
        }

        private DataGridViewType _enmDataGridViewType;
        public DataGridViewType enmDataGridViewType
        {
            get { return _enmDataGridViewType; }
            set { _enmDataGridViewType = value; }
        }

        public bool blnCellPainting = false;
        /// <summary>
        /// PopulateActivityDataGrid copies the page number, rows per page and section from here
        /// into the activity filters, so this must be assigned before that call.
        /// </summary>
        private clsDALFilters _objDALPagingFilters;
        public clsDALFilters objDALPagingFilters
        {
            get { return _objDALPagingFilters; }
            set { _objDALPagingFilters = value; }
        }

        /// <summary>
        /// Built by InitialiseActivityFilters. PopulateActivityDataGrid overwrites its paging
        /// fields on each call and keeps its company, state, progress and date criteria.
        /// </summary>
        private clsDALActivityFilters _objDALActivityFilters;
        public clsDALActivityFilters objDALActivityFilters
        {
            get { return _objDALActivityFilters; }
            set { _objDALActivityFilters = value; }
        }

        private clsDALPensionFundFilters _objDALPensionFundFilters;
        public clsDALPensionFundFilters objDALPensionFundFilters
        {
            get { return _objDALPensionFundFilters; }
            set { _objDALPensionFundFilters = value; }
        }

        private clsDALCompanyFilters _objDALCompanyFilters;
        public clsDALCompanyFilters objDALCompanyFilters
        {
            get { return _objDALCompanyFilters; }
            set { _objDALCompanyFilters = value; }
        }

        private clsSelectionGlobalAutoEnrolmentReport _objSelection;
        public clsSelectionGlobalAutoEnrolmentReport objSelection
        {
            get { return _objSelection; }
            set { _objSelection = value; }
        }


        public int intCurrentRowIndex = -1;
        #endregion

        #region general functions

        /// <summary>
        /// Leaves the grid, the panel and every filter null, so the caller must assign dgvControl
        /// before using any method that touches this.dgvControl.
        /// </summary>
        public clsDataGridView()
        {

        }

        /// <summary>
        /// Stores the grid, the paging panel and the page count. When a panel is given, it resolves
        /// the paging buttons from that panel before labelling the first one.
        /// </summary>
        public clsDataGridView(DataGridViewType venmDataGridViewType, DataGridView vdgvControl, Control vpnlPaging, int vintTotalNumberOfPages)
        {

            this.enmDataGridViewType = venmDataGridViewType;
            this.dgvControl = vdgvControl;
            this.pnlPaging = vpnlPaging;
            this.intTotalNumberOfPages = vintTotalNumberOfPages; //need to have already been calculated before getting here!!
            
            if(vpnlPaging != null)
            {
                // Looks the buttons up by name, so the panel must contain a button named btnPage1
                // before its text is set on the next line.
                this.SetPagingButtons();

                this.btnPage1.Text = "1";
            }


          
            
        }

        

        /// <summary>
        /// first method to be called to put the data grid together with all the information it needs to run. It finds the datatype locally. 
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool Populate(clsDataGridView vdgvControl)
        {
            bool blnResult = true;

            try
            {
                // Binds this instance's dtDataSource to the argument's grid, so dtDataSource must
                // be set on the object the method is called on, not on the argument.
                vdgvControl.dgvControl.DataSource = this.dtDataSource;
           
            }
            catch (System.Data.SqlClient.SqlException SqlException)
            {
                // Both handlers rethrow, so a false result never reaches the caller. The method
                // either returns true or throws.
                blnResult = false;
                throw SqlException;
            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;
        }

        /// <summary>
        /// Populates the company automated report data grid for the supplied selection.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateCompanyAutomatedReport(clsDataGridView vdgvControl, clsSelectionAutomatedReport vobjSelectionAutomatedReport)
        {
            bool blnResult = true;

            // Create local instances
            clsCompanyAutomatedReport objBLLCompanyAutomatedReport = new clsCompanyAutomatedReport();
            dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable dtCompanyAutomatedReport = 
                new dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            int intPKPayFrequency = 0;
            bool blnFinalReport = false;

            try
            {
                // Get LUPayFrequencyPK
                objLUPayFrequency.GetPKFromEnum(ref intPKPayFrequency, vobjSelectionAutomatedReport.enmPayFrequency);

                // Check if it is the final checking report - if so then there will be no resubmission required.
                if (vobjSelectionAutomatedReport.blnCheckingReport && vobjSelectionAutomatedReport.blnFinalReport)
                {
                    // True only when the report is both a checking report and a final report. The
                    // query gets the selection's own final flag as well as this combined flag; for
                    // example, a final report that is not a checking report passes true and then
                    // false.
                    blnFinalReport = true;
                }

                // Get the data from the DB
                objBLLCompanyAutomatedReport.GetCompanyAutomatedReportRows(ref dtCompanyAutomatedReport, 
                    vobjSelectionAutomatedReport.strCompanyPKs, vobjSelectionAutomatedReport.blnFinalReport, vobjSelectionAutomatedReport.blnCheckingReport, 
                    intPKPayFrequency, vobjSelectionAutomatedReport.lngFKSection, blnFinalReport);

                // Assign the datasource/headers of the grid
                vdgvControl.dgvControl.DataSource = dtCompanyAutomatedReport;
                // Headers are set after binding because the column objects only exist once the
                // DataSource has generated them from the table.
                this.SetCompanyAutomatedReportColumnHeaders(vdgvControl.dgvControl, dtCompanyAutomatedReport);
                // Hides every column whose name starts with lngPK or lngFK, in addition to the
                // flag columns hidden inside the header method.
                this.HideKeyColumns(vdgvControl.dgvControl);
            }
            catch (System.Data.SqlClient.SqlException SqlException)
            {
                blnResult = false;
                throw SqlException;
            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;
        }

        /// <summary>
        /// Sets up the headers and ordering of the supplied gridview for the company automated report.
        /// </summary>
        /// <param name="vdgvControl"></param>
        private bool SetCompanyAutomatedReportColumnHeaders(DataGridView vdgvControl, dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable dtCompanyAutomatedReport)
        {
            bool blnResult = true;

            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strNestEnrolmentPortalPassword = "";
            string strNestEnrolmentPortalUserName = "";

            // With no generated columns, nothing is changed. Otherwise every column named below,
            // whether taken from the typed table or given as a string literal, is expected to
            // exist in the bound result.
            if (vdgvControl.Columns.Count > 0)
            {
                // Enum, number and flag columns are hidden so that only the readable name, action,
                // recipient and status text remain visible.
                vdgvControl.Columns[dtCompanyAutomatedReport.lngEnumActionColumn.ColumnName].Visible = false;
                vdgvControl.Columns["strEnumAction"].Visible = false;
                vdgvControl.Columns[dtCompanyAutomatedReport.lngReportNumberColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtCompanyAutomatedReport.lngenmRecipientColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtCompanyAutomatedReport.blnCheckingReportColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtCompanyAutomatedReport.blnFinalReportColumn.ColumnName].Visible = false;
                vdgvControl.Columns["lngEnumReportEngine"].Visible = false;

                vdgvControl.Columns[dtCompanyAutomatedReport.strReportNameColumn.ColumnName].HeaderText = "Report Name";
                vdgvControl.Columns[dtCompanyAutomatedReport.strCompanyNameColumn.ColumnName].HeaderText = "Company";
                vdgvControl.Columns["strActionName"].HeaderText = "Action";
                vdgvControl.Columns["strRecipient"].HeaderText = "Recipient/Split";
                vdgvControl.Columns["strStatus"].HeaderText = "Status";

                // Sets the visible order to company, report name, action, recipient and status,
                // whatever the column order in the table.
                vdgvControl.Columns[dtCompanyAutomatedReport.strCompanyNameColumn.ColumnName].DisplayIndex = 0;
                vdgvControl.Columns[dtCompanyAutomatedReport.strReportNameColumn.ColumnName].DisplayIndex = 1;
                vdgvControl.Columns["strActionName"].DisplayIndex = 2;
                vdgvControl.Columns["strRecipient"].DisplayIndex = 3;
                vdgvControl.Columns["strStatus"].DisplayIndex = 4;
            }

            return blnResult;
        }

        /// <summary>
        /// Populates the accounts data grid for the supplied company.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateAccountsByCompany(clsDataGridView vdgvControl, int vlngFKCompany)
        {
            bool blnResult = true;

            clsAccount objAccount = new clsAccount();
            dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable dtSelectAccountsByCompany =
                new dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();

            try
            {
                // GetRowsByCompany fills dtSelectAccountsByCompany through ref with the accounts
                // of the company key that was passed in.
                objAccount.GetRowsByCompany(vlngFKCompany, ref dtSelectAccountsByCompany);

                vdgvControl.dgvControl.DataSource = dtSelectAccountsByCompany;
                // Besides renaming headers, this call masks the password values inside the bound
                // table itself.
                this.SetAccountsByCompanyHeaders(vdgvControl.dgvControl, dtSelectAccountsByCompany);
                this.HideKeyColumns(vdgvControl.dgvControl);
                // Makes every column read-only, so neither the masked passwords nor any other
                // values can be edited in the grid.
                this.SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (System.Data.SqlClient.SqlException SqlException)
            {
                blnResult = false;
                throw SqlException;
            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;
        }

        /// <summary>
        /// Sets up the headers of the grid for the employees to receive their P60 by email.
        /// </summary>
        /// <param name="vdgvControl"></param>
        private void SetEmployeesForEmailP60ByCompanyHeaders(DataGridView vdgvControl, dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable vdtEmployeesForEmailP60ByCompany)
        {
            // Writes to this.dgvControl, not to the vdgvControl argument, and does not check the
            // column count first. Every named column must already exist on this instance's grid.
            this.dgvControl.Columns[vdtEmployeesForEmailP60ByCompany.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            this.dgvControl.Columns[vdtEmployeesForEmailP60ByCompany.strSurnameColumn.ColumnName].HeaderText = "Surname";
            this.dgvControl.Columns[vdtEmployeesForEmailP60ByCompany.lngPayWMColumn.ColumnName].HeaderText = "Latest Pay Period";
            this.dgvControl.Columns[vdtEmployeesForEmailP60ByCompany.strPayFrequencyColumn.ColumnName].HeaderText = "Pay Frequency";
        }

        /// <summary>
        /// Sets up the headers and ordering of the supplied gridview for the Accounts by Company table.
        /// </summary>
        /// <param name="vdgvControl"></param>
        private bool SetAccountsByCompanyHeaders(DataGridView vdgvControl, dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable vdtAccountsByCompany)
        {
            bool blnResult = true;

            clsEnumConversion objEnumConversion = new clsEnumConversion();
            clsString objString = new clsString();

            // Checks the column count on the grid passed in, but renames columns on
            // this.dgvControl.
            if (vdgvControl.Columns.Count > 0)
            {
                this.dgvControl.Columns[vdtAccountsByCompany.strUsernameColumn.ColumnName].HeaderText = "Username";
                this.dgvControl.Columns[vdtAccountsByCompany.strPasswordColumn.ColumnName].HeaderText = "Password";
                this.dgvControl.Columns[vdtAccountsByCompany.lngenmAccountTypeColumn.ColumnName].Visible = false;

                this.dgvControl.Columns["strAccountType"].HeaderText = "Account Type";
                            
                this.dgvControl.Columns["strAccountType"].DisplayIndex = 0;
                this.dgvControl.Columns[vdtAccountsByCompany.strUsernameColumn.ColumnName].DisplayIndex = 1;
                this.dgvControl.Columns[vdtAccountsByCompany.strPasswordColumn.ColumnName].DisplayIndex = 2;

                // Replaces each stored password in the data table with the output of MaskPassword.
                // After this loop the bound table no longer holds the original values, and the
                // grid shows the masked text because it is bound to the same rows.
                foreach (DataRow dr in vdtAccountsByCompany.Rows)
                {
                    dr[vdtAccountsByCompany.strPasswordColumn.ColumnName] = objString.MaskPassword((string)dr[vdtAccountsByCompany.strPasswordColumn.ColumnName]);
                }
            }

            return blnResult;
        }

        /// <summary>
        /// Populates the BLL messages data grid.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateBLLMessages(clsDataGridView vdgvControl, List<clsBLLMessage> lsBLLError)
        {
            bool blnResult = true;

            try
            {
                // Binding to a List makes the grid generate one column per public property of
                // clsBLLMessage, including the URL column that is removed below.
                vdgvControl.dgvControl.DataSource = lsBLLError;

                // AddURLToErrorMessage returns true or throws, so this branch runs whenever the
                // call returns. The generated URL column is replaced by the clickable Link column.
                if (AddURLToErrorMessage(lsBLLError, ref vdgvControl) == true)
                {
                    vdgvControl.dgvControl.Columns.Remove(vdgvControl.dgvControl.Columns["URL"]);
                    // The handler is attached to the argument's grid, but it reads columns and
                    // rows from this.dgvControl.
                    vdgvControl.dgvControl.CellContentClick += URLError_CellContentClick;
                }
                SetBLLErrorColumnHeaders(vdgvControl.dgvControl);
                SetBLLErrorDataGridWidth(vdgvControl.dgvControl);
                // Takes no grid argument, unlike the calls around it.
                ResizeDatagridHeight();
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
                // Clears the selection so that no message row starts out highlighted.
                vdgvControl.dgvControl.ClearSelection();
            }
            catch (Exception Exception)
            {
                throw Exception;
            }

            return blnResult;
        }

        /// <summary>
        /// Adds an unbound link column named Link and copies each message's URL into it. It expects
        /// the grid to be bound to vlsBLLError already, so that row i corresponds to list item i.
        /// </summary>
        public bool AddURLToErrorMessage(List<clsBLLMessage> vlsBLLError, ref clsDataGridView vdgvControl)
        {
            bool blnResult = true;
            DataGridViewLinkColumn linkCol = new DataGridViewLinkColumn();

            try
            {
                linkCol.HeaderText = "Link";
                linkCol.Name = "Link";
                vdgvControl.dgvControl.Columns.Add(linkCol);

                for (int i = 0; i < vlsBLLError.Count; i++)
                {
                     // Rows[i] must exist for every list item. That holds only if binding created
                     // one grid row per message, in list order.
                     vdgvControl.dgvControl.Rows[i].Cells["Link"].Value = vlsBLLError[i].URL;
                }

            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;

        }

        /// <summary>
        /// Opens the URL stored in a clicked Link cell. Clicks in other columns are ignored.
        /// </summary>
        public void URLError_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            string strURL = "";
            if (this.dgvControl.Columns["Link"].Index == e.ColumnIndex)
            {
                // A RowIndex of -1 is the column header row, which has no URL cell.
                if (e.RowIndex != -1)
                {
                    strURL = this.dgvControl.Rows[e.RowIndex].Cells["Link"].Value.ToString();

                    if (strURL.Length > 0)
                    {
                        // Starts the URL string through the shell. An empty string is skipped by
                        // the check above.
                        Process.Start(strURL);
                    }              
                }
            }
        }

        /// <summary>
        /// Populates the NEST pending responses data grid for the supplied company.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateNESTPendingResponses(clsDataGridView vdgvControl, int lngPKCompany)
        {
            bool blnResult = true;

            clsNestTransaction objNest = new clsNestTransaction();
            dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable dtNest =
                new dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable();

            try
            {
                // Asks for transactions of one company whose status equals the Pending enum value,
                // cast to its integer.
                objNest.GetNESTTransactionRowsByStatus(ref dtNest, lngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending);
                
                // The three unbound text columns are added before binding. They stay in the grid
                // alongside the columns generated from dtNest, and the header method below can
                // refer to them.
                vdgvControl.dgvControl.Columns.Add("Submission Type", "Submission Type");
                vdgvControl.dgvControl.Columns.Add("Current Status", "Current Status");
                vdgvControl.dgvControl.Columns.Add("Submission Status", "Submission Status");

                vdgvControl.dgvControl.DataSource = dtNest;

                SetNESTPendingResponsesColumnHeaders(vdgvControl.dgvControl, dtNest);
                // The grid lists a single company here, so the company name column is hidden. This
                // uses this.dgvControl, not the argument's grid.
                dgvControl.Columns[dtNest.strCompanynameColumn.ColumnName].Visible = false;
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Populates the NEST pending responses data grid for all companies.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateNESTPendingResponses(clsDataGridView vdgvControl)
        {
            bool blnResult = true;

            clsNestTransaction objNest = new clsNestTransaction();
            dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable dtNest =
                new dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable();

            try
            {
                // Same query without a company key, so pending transactions from every company are
                // returned.
                objNest.GetNESTTransactionRowsByStatus(ref dtNest, (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending);

                vdgvControl.dgvControl.Columns.Add("Submission Type", "Submission Type");
                vdgvControl.dgvControl.Columns.Add("Current Status", "Current Status");
                vdgvControl.dgvControl.Columns.Add("Submission Status", "Submission Status");

                vdgvControl.dgvControl.DataSource = dtNest;

                // Unlike the single-company overload, the company name column stays visible and
                // gets a header, because rows from several companies appear together.
                vdgvControl.dgvControl.Columns[dtNest.strCompanynameColumn.ColumnName].HeaderText = "Company Name";
                SetNESTPendingResponsesColumnHeaders(vdgvControl.dgvControl, dtNest);
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }


        /// <summary>
        /// Sets the Paging buttons.
        /// </summary>
        private void SetPagingButtons()
        {
            // Controls covers only the panel's direct children, so a button nested in another
            // container is not found. FirstOrDefault gives null for a missing button.
            this.btnNext = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnNext").FirstOrDefault();
            this.btnPrevious = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPrevious").FirstOrDefault();
            this.btnPage1 = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPage1").FirstOrDefault();
            this.btnPage2 = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPage2").FirstOrDefault();
            this.btnPage3 = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPage3").FirstOrDefault();
            this.btnPage4 = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPage4").FirstOrDefault();
            this.btnPage5 = this.pnlPaging.Controls.OfType<System.Windows.Forms.Button>().Where(b => b.Name == "btnPage5").FirstOrDefault();
        }

        // <summary>
        //Hides the key columns displayed on the DataGrid. Finds all columns on grid begining with "lngPK" or "lngFK".
        // </summary>
        // <param name="vdgvControl"></param>
        // <returns></returns>
        public bool HideKeyColumns(DataGridView vdgvControl)
        {
            bool blnResult = true;

            try
            {
                // The matching columns are copied into a list before the loop. The prefix test is
                // case-sensitive: lngPKCompany is hidden, but a column named LngPKCompany or
                // strCompany stays visible.
                var pkListCols = vdgvControl.Columns.Cast<DataGridViewColumn>().Where(cols => cols.Name.StartsWith("lngPK")).ToList();
                foreach (DataGridViewColumn dgvc in pkListCols)
                {
                    var _with1 = dgvc;
                    _with1.Visible = false;
                }
                // Foreign key columns are hidden in the same way as the lngPK columns above.
                var fkListCols = vdgvControl.Columns.Cast<DataGridViewColumn>().Where(cols => cols.Name.StartsWith("lngFK")).ToList();
                foreach (DataGridViewColumn dgvc in fkListCols)
                {
                    var _with2 = dgvc;
                    _with2.Visible = false;
                }

            }
            catch (System.Data.SqlClient.SqlException SqlException)
            {
                blnResult = false;
                throw SqlException;
            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;
        }

        // <summary>
        // Converts a column width percentage setting to the equivient number of pixels
        // </summary>
        // <param name="dblWidthPercent">The column width percentage setting</param>
        // <param name="intWidthControl">The control width in pixels</param>
        // <returns></returns>
        private int intConvertColumnWidthFromPercentToPixels(double dblWidthInPercent, int intWidthOfControl)
        {
            // Computes the percentage of the control width in double precision, then rounds with
            // Convert.ToInt32. For example, 25 percent of 800 gives 200, and 12.5 percent of 100
            // gives 12.5, which rounds to even, so 12.
            return Convert.ToInt32((dblWidthInPercent / 100) * intWidthOfControl);
        }

        #endregion

        #region activity

        /// <summary>
        /// Creates the DAL activity filters with a blank company, active state and not started progress.
        /// </summary>
        /// 
        private void InitialiseActivityFilters()
        {
            this.objDALActivityFilters = new clsDALActivityFilters();
            dstCompany.tblCompanyDataTable dt = new dstCompany.tblCompanyDataTable(); //need key zeor row for null value on dropdown
            // The row is created but never added to dt. It is a detached row whose company key 0
            // is what the filter carries when no company is chosen.
            dstCompany.tblCompanyRow drNew = (dstCompany.tblCompanyRow)dt.NewRow();
            drNew.lngPKCompany = 0;
            this.objDALActivityFilters.drCompany = drNew;
            // Default criteria are active activities with Scheduled progress.
            this.objDALActivityFilters.enmActivityState = ActivityState.Active;
            this.objDALActivityFilters.enmActivityProgress = ActivityProgress.Scheduled;
            // The cutoff is midnight at the start of tomorrow. Run at 15:00 on any day, it covers
            // everything up to the end of that day.
            this.objDALActivityFilters.dtmDisplayRecordBefore = DateTime.Now.Date.AddDays(1);

        }

        public bool PopulateActivityDataGrid(clsDataGridView vobjDataGridView, Panel vpnlPaging, ref dstxActivities.vwActivitiesDataTable rdtActivity)
        {
            bool blnResult = true;
            clsActivity objBLLActivity = new clsActivity();
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {

                // Copies the paging values into the activity filters, so both filter objects must
                // be non-null before this method runs.
                this.objDALActivityFilters.intPageNumber = this.objDALPagingFilters.intPageNumber;
                this.objDALActivityFilters.intRowsPerPage = this.objDALPagingFilters.intRowsPerPage;
                this.objDALActivityFilters.intFKSection = this.objDALPagingFilters.intFKSection;

                // The result of GetActivities sets blnResult, but the clearing and column steps
                // below still run when it is false.
                blnResult = objBLLActivity.GetActivities(ref rdtActivity, this.objDALActivityFilters);

                // The DataSource is detached before columns and rows are cleared, so the previous
                // result's generated columns and rows are all removed.
                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                // When no activities match, the grid is left empty and the paging step is skipped.
                if (rdtActivity.Rows.Count > 0)
                {
                    // Changes rdtActivity in place, and because it is passed by ref, the caller
                    // sees the removed and added columns.
                    RemoveColumnsFromActivityManagementDataTable(rdtActivity);
                
                    // A failure to build the progress column only sets blnResult to false. The
                    // duration column and paging steps still run afterwards.
                    if (CreateActivityProgressColumn(rdtActivity, rdtActivity.lngenmProgressColumn.ColumnName) == true){

                    }
                    else
                    {
                        blnResult = false;
                    }

                    CreateEstimatedDurationColumn(rdtActivity);
                    // Receives this instance's paging filters and the panel passed in to lay out
                    // the page shown in the grid.
                    PageActivityDataGridView(vobjDataGridView, rdtActivity, objDALPagingFilters, vpnlPaging);
                }
            }//end try
            catch (System.Data.SqlClient.SqlException SqlException)
            {
                blnResult = false;
                throw SqlException;
            }
            catch (Exception Exception)
            {
                blnResult = false;
                throw Exception;
            }

            return blnResult;
        }

        #endregion
    }
}
