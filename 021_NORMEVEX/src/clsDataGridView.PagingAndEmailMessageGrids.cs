/*
 * Loads a data grid one page at a time and fills several other grids from typed data tables.
 * DisplayNewPage reads the current page from the paging panel's buttons and picks a populate
 * method by enmDataGridViewType. It then resizes the grid to fit its rows and relabels, tags and
 * enables the five page buttons and the Previous and Next buttons. GoToPreviousPage and
 * GoToNextPage change objDALPagingFilters.intPageNumber first and then call DisplayNewPage, so
 * that page number is the state the paging steps share. The account and e-mail loaders fill a
 * fresh table by ref, bind it, then set headers, add lookup text columns, hide key columns and
 * lock editing. The remaining helpers collect checked or selected rows, list chosen file names and
 * set tax-check headers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using DORVAVO;
using System.Data;
using GalneRen.Generic;
using GalneRen.Pensions.Enums;
using GalneRen.PL.DataGridView.Enums;
using System.IO;
using System.Drawing;
using System.Data.SqlClient;

#region Header
// ---------------------------------------------------------------------------------
// Class: clsDataGridView
// Description: This class utilises all the datagrid dats procedures.
// ---------------------------------------------------------------------------------
#endregion Header
namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        #region Methods

        #region Paging Methods

        /// <summary>
        /// Reloads the grid for the page held in objDALPagingFilters.intPageNumber. It returns the
        /// chosen populate method's result, or true for the types whose branch does nothing. Any
        /// exception is rethrown after isSuccess is cleared, so a false return only ever comes from
        /// a populate method.
        /// </summary>
        public bool DisplayNewPage()
        {
            bool isSuccess = true;
            // A placeholder so the variable is never null. When there is no paging panel, it is
            // passed nowhere, because the design step further down runs only when pnlPaging
            // exists.
            Button btnSelectedPageNumber = new Button();

            try
            {
                if (pnlPaging != null)
                {
                    // GetCurrentPageButton turns page 0 into 1 and finds the button whose text
                    // equals the current page. The page number written back here is read from that
                    // button's text. A page must therefore be visible on a button, otherwise the
                    // unattached placeholder with empty text is returned and Convert.ToInt32
                    // throws.
                    btnSelectedPageNumber = GetCurrentPageButton();
                    objDALPagingFilters.intPageNumber = Convert.ToInt32(btnSelectedPageNumber.Text);
                }
                else
                {
                    // Without a paging panel the grid always loads the first page.
                    objDALPagingFilters.intPageNumber = 1;
                }

                // The PayrollPayCheck, PayrollEmployee and LinkedUsers branches are empty, so for
                // those types nothing is loaded and isSuccess stays true. Any type not listed here
                // ends in the exception below.
                if (enmDataGridViewType == DataGridViewType.PayrollPayCheck)
                {
                    
                }
                else if (enmDataGridViewType == DataGridViewType.PayrollEmployee)
                {

                }
                else if (enmDataGridViewType == DataGridViewType.UsersWorkScheduleSummary)
                {
                    isSuccess = PopulatePayrollUserActivityDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.EmployeeAutoEnrolmentSummary)
                {
                    isSuccess = PopulateEmployeeAutoEnrolmentSummaryDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.EmployeeAutoEnrolmentActivity)
                {
                    isSuccess = PopulateEmployeeAutoEnrolmentActivityDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.AEHealthCheck)
                {
                    isSuccess = PopulateAEHealthCheckDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.EmployeeAutoEnrolmentContributions)
                {
                    isSuccess = PopulateEmployeeAutoEnrolmentContributionsDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.CompanyAutoEnrolmentContributions)
                {
                    isSuccess = PopulateCompanyAutoEnrolmentContributionsDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.CompanyAutoEnrolmentActivity)
                {
                    isSuccess = PopulateCompanyAutoEnrolmentActivityDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.LinkedUsers)
                {
                    
                }
                else if (enmDataGridViewType == DataGridViewType.CompanyContact)
                {
                    isSuccess = PopulateCompanyContactDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.DeclarationOfCompliance)
                {
                    isSuccess = PopulateDeclarationOfComplianceDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.LUActivityTypes)
                {
                    isSuccess = PopulateLUActivityTypeDataGrid(this);
                }
                else if (enmDataGridViewType == DataGridViewType.CompanyInvoiceStatus)
                {
                    isSuccess = PopulateCompanyInvoiceStatusBySection(this);
                }
                else if (enmDataGridViewType == DataGridViewType.RedeclarationOfCompliance)
                {
                    isSuccess = PopulateRedeclarationOfComplianceDataGrid(this);
                }
                else
                {
                    throw new Exception("DataGridView type not specificied.");
                }

                // Resizing runs after loading, so the height matches the rows of the new page
                // rather than the old one.
                ResizeDatagridHeight();

                // The panel is enabled only when the page has rows. SetAllPagingButtonDesigns runs
                // only in that case, so an empty result leaves the button labels as they were but
                // disabled.
                if (pnlPaging != null)
                {
                    if (this.dgvControl.Rows.Count > 0)
                    {
                        this.pnlPaging.Enabled = true;
                        SetAllPagingButtonDesigns(btnSelectedPageNumber);
                    }
                    else
                    {
                        this.pnlPaging.Enabled = false;
                    }
                }
            }
            catch (SqlException ex) 
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Sets the grid height to rows times the first row's height plus the header height. For
        /// example, 10 rows of 22 pixels under a 25-pixel header give 245. Row 0 stands in for
        /// every row, so mixed row heights are not measured. An empty grid keeps its current
        /// height.
        /// </summary>
        private void ResizeDatagridHeight()
        {
            if (dgvControl.Rows.Count > 0)
            {
                dgvControl.Height = (dgvControl.Rows.Count * dgvControl.Rows[0].Height) + dgvControl.ColumnHeadersHeight;
            }
        }

        /// <summary>
        /// Same sizing rule as the private overload, but applied to another clsDataGridView's grid
        /// instead of this one.
        /// </summary>
        public void ResizeDatagridHeight(clsDataGridView vobjDataGridView)
        {
            if (vobjDataGridView.dgvControl.Rows.Count > 0)
            {
                vobjDataGridView.dgvControl.Height = (vobjDataGridView.dgvControl.Rows.Count * vobjDataGridView.dgvControl.Rows[0].Height) + vobjDataGridView.dgvControl.ColumnHeadersHeight;
            }
        }

        public void GoToPreviousPage()
        {
            // These steps move objDALPagingFilters, which DisplayNewPage reads through the
            // highlighted button.
            if (objDALPagingFilters.intPageNumber > 1)
            {
                // Runs only above page 1. Every button layout in SetAllPagingButtonDesigns keeps
                // the pages either side of the selected one on a button, so the lookup in
                // DisplayNewPage finds the new page.
                objDALPagingFilters.intPageNumber--;
                this.DisplayNewPage();
            }
        }

        /// <summary>
        /// Moves forward only while the page is below intTotalNumberOfPages. That field must
        /// already be set, for example from GetTotalNumberOfPages, or the page cannot advance.
        /// </summary>
        public void GoToNextPage()
        {
            if (objDALPagingFilters.intPageNumber < intTotalNumberOfPages)
            {
                objDALPagingFilters.intPageNumber++;
                this.DisplayNewPage();
            }
        }

        /// <summary>
        /// Returns the panel button whose text equals the current page number, or an unattached
        /// empty-text Button when none matches. Only the first matching button counts, because the
        /// loop breaks on it.
        /// </summary>
        private Button GetCurrentPageButton()
        {
            Button btnSelectedPageNumber = new Button();

            // A page number of 0 is treated as page 1, and the shared filter is corrected in
            // place, so the later load also asks for page 1.
            if (objDALPagingFilters.intPageNumber == 0)
            {
                objDALPagingFilters.intPageNumber = 1;
            }

            // Text is compared as a string, so a button labelled "01" would not match page 1.
            // Non-button controls in the panel are skipped.
            foreach (Control ctrlPagePanel in pnlPaging.Controls)
            {
                if (ctrlPagePanel is Button)
                {
                    if (ctrlPagePanel.Text == objDALPagingFilters.intPageNumber.ToString())
                    {
                        btnSelectedPageNumber = (Button)ctrlPagePanel;
                        break;
                    }
                }
            }

            return btnSelectedPageNumber;
        }

        /// <summary>
        /// Same lookup as the parameterless overload, but for any panel and page number. Unlike
        /// that overload, it does not turn page 0 into 1.
        /// </summary>
        private Button GetCurrentPageButton(int vintPageNumber, Panel vpnlPaging)
        {
            Button btnSelectedPageNumber = new Button();

            foreach (Control ctrlPagePanel in vpnlPaging.Controls)
            {
                if (ctrlPagePanel is Button)
                {
                    if (ctrlPagePanel.Text == vintPageNumber.ToString())
                    {
                        btnSelectedPageNumber = (Button)ctrlPagePanel;
                        break;
                    }
                }
            }

            return btnSelectedPageNumber;
        }

        /// <summary>
        /// Relabels the five page buttons as a window of page numbers and marks one as selected
        /// through its Tag. The panel design call and button enabling run last, after the tags and
        /// texts are in place.
        /// </summary>
        private void SetAllPagingButtonDesigns(Button btnSelectedPageNumber)
        {
            // Every button is reset to "pageactive" first, so exactly one ends as "pageselected"
            // after the branch below.
            btnPage1.Tag = "pageactive";
            btnPage2.Tag = "pageactive";
            btnPage3.Tag = "pageactive";
            btnPage4.Tag = "pageactive";
            btnPage5.Tag = "pageactive";

            // The selected page is read from the button's text before any text is rewritten below.
            // Reading it afterwards would pick up the new label instead.
            int intSelectedPageNumber = Convert.ToInt32(btnSelectedPageNumber.Text);

            //If all pages fit on page number button panel
            if (intTotalNumberOfPages <= 5 || intSelectedPageNumber < 3)
            {
                // Used when there are five or fewer pages, or the selected page is 1 or 2. The
                // selected page then equals its button position, so index page-1 picks the button.
                // For example, with 12 pages and page 2 selected, the buttons show 1 to 5 and
                // btnPage2 is marked. With fewer than 5 pages, the higher labels are disabled
                // afterwards.
                btnPage1.Text = "1";
                btnPage2.Text = "2";
                btnPage3.Text = "3";
                btnPage4.Text = "4";
                btnPage5.Text = "5";
                new[] { btnPage1, btnPage2, btnPage3, btnPage4, btnPage5 }[intSelectedPageNumber - 1].Tag = "pageselected";
            }
            else if (intSelectedPageNumber > intTotalNumberOfPages - 2) //If user is on last pages, make sure last page number is included
            {
                // Only reached with six or more pages and the selection on the last two pages, so
                // the labels run from total-4 to total and are all real pages. For example, with
                // 12 pages and page 11 selected, the buttons show 8 to 12 and btnPage4 is marked.
                btnPage1.Text = (intTotalNumberOfPages - 4).ToString();
                btnPage2.Text = (intTotalNumberOfPages - 3).ToString();
                btnPage3.Text = (intTotalNumberOfPages - 2).ToString();
                btnPage4.Text = (intTotalNumberOfPages - 1).ToString();
                btnPage5.Text = intTotalNumberOfPages.ToString();

                if (intSelectedPageNumber == intTotalNumberOfPages)
                {
                    btnPage5.Tag = "pageselected";
                }
                else
                {
                    btnPage4.Tag = "pageselected";
                }
            }
            else
            {
                // Centres the window on the selected page. The first two branches guarantee that
                // page-2 is at least 1 and page+2 is at most the total. For example, page 7 of 12
                // shows 5 to 9 with btnPage3 marked.
                btnPage1.Text = (intSelectedPageNumber - 2).ToString();
                btnPage2.Text = (intSelectedPageNumber - 1).ToString();
                btnPage3.Text = (intSelectedPageNumber).ToString();
                btnPage4.Text = (intSelectedPageNumber + 1).ToString();
                btnPage5.Text = (intSelectedPageNumber + 2).ToString();
                btnPage3.Tag = "pageselected";
            }

            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();
            objDesign.SetPagingPanelDesign(pnlPaging);
            // Passes the field pnlPaging, which DeactivateUnusedPagingButtons receives under the
            // same parameter name.
            this.DeactivateUnusedPagingButtons(pnlPaging);
        }

        /// <summary>
        /// Gets  a specific button from a parent control by name.
        /// </summary>
        /// <param name="Control ctrlParent"></param>
        /// <param name="string strSearchName"></param>
        /// <returns></returns>
        private Button GetButtonFromParentControlByName(Control ctrlParent, string strSearchName)
        {
            // Searches only the direct child buttons of ctrlPagePanel, not nested containers. It
            // returns the first button with an exact name match, or null when there is none.
            return ctrlParent.Controls.OfType<Button>().FirstOrDefault(name => name.Name == strSearchName);
        }

        /// <summary>
        /// Enables or disables buttons by name. The panel must hold buttons named btnPrevious,
        /// btnNext and btnPage2 to btnPage5, because a missing one gives null and the Enabled
        /// assignment then throws. btnPage1 is never disabled.
        /// </summary>
        private void DeactivateUnusedPagingButtons(Control pnlPaging)
        {

            // Previous is disabled on page 1 and Next on the last page, which matches the bounds
            // that GoToPreviousPage and GoToNextPage check.
            if (objDALPagingFilters.intPageNumber == 1)
                GetButtonFromParentControlByName(pnlPaging, "btnPrevious").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnPrevious").Enabled = true;

            if (objDALPagingFilters.intPageNumber == intTotalNumberOfPages)
                GetButtonFromParentControlByName(pnlPaging, "btnNext").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnNext").Enabled = true;

            // A button is disabled when the total page count is below its position. For example,
            // with 3 pages, btnPage4 and btnPage5 are disabled even though the first layout branch
            // labels them 4 and 5.
            if (intTotalNumberOfPages < 5)
                GetButtonFromParentControlByName(pnlPaging, "btnPage5").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnPage5").Enabled = true;

            if (intTotalNumberOfPages < 4)
                GetButtonFromParentControlByName(pnlPaging, "btnPage4").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnPage4").Enabled = true;

            if (intTotalNumberOfPages < 3)
                GetButtonFromParentControlByName(pnlPaging, "btnPage3").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnPage3").Enabled = true;

            if (intTotalNumberOfPages < 2)
                GetButtonFromParentControlByName(pnlPaging, "btnPage2").Enabled = false;
            else
                GetButtonFromParentControlByName(pnlPaging, "btnPage2").Enabled = true;
        }

        /// <summary>
        /// Ceiling division of rows by page size. For example, 45 rows at 20 per page gives 2 with
        /// remainder 5, so 3 pages. 40 rows gives exactly 2, and 0 rows gives 0. intRowsPerPage
        /// must be non-zero, because zero raises DivideByZeroException.
        /// </summary>
        public int GetTotalNumberOfPages(int intTotalNumberOfRows, int intRowsPerPage)
        {
            int intPageCount;
            intPageCount = intTotalNumberOfRows / intRowsPerPage;

            if (intTotalNumberOfRows % intRowsPerPage > 0)
            {
                intPageCount = intPageCount + 1;
            }

            return intPageCount;
        }

        #endregion Paging Methods

        #region Account Methods

        /// <summary>
        /// Populates datagrid with all accounts for a specified bureau.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vlngFKContactBureau"></param>
        /// <returns></returns>
        public bool PopulateAccountsByBureau(clsDataGridView vdgvControl, int vlngFKContactBureau)
        {
            // Stays true unless an exception occurs, and every exception is rethrown, so a call
            // that returns always returns true.
            bool isSuccess = true;

            BRASAVEL.clsAccount objAccount = new BRASAVEL.clsAccount();
            DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable dtAccountsByBureau = new DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable();

            try
            {
                // Fills the table by ref with the accounts for the given bureau key.
                objAccount.GetRowsByBureau(vlngFKContactBureau, ref dtAccountsByBureau);
                // Binding comes before the header step, because SetAccountsByBureauHeaders looks
                // up grid columns by the table's column names, and those columns exist only once
                // the grid is bound.
                vdgvControl.dgvControl.DataSource = dtAccountsByBureau;
                SetAccountsByBureauHeaders(vdgvControl.dgvControl, dtAccountsByBureau);
                HideKeyColumns(vdgvControl.dgvControl);
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// The guard checks the grid that is passed in, but the edits go to this instance's
        /// dgvControl, so callers pass this object's own grid. The strAccountType column is looked
        /// up by a literal name and must be present in the result, or the indexer throws.
        /// </summary>
        private bool SetAccountsByBureauHeaders(System.Windows.Forms.DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable vdtAccountsByBureau)
        {
            bool isSuccess = true;

            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Generic.clsString objString = new GalneRen.Generic.clsString();

            if (vdgvControl.Columns.Count > 0)
            {
                dgvControl.Columns[vdtAccountsByBureau.strUsernameColumn.ColumnName].HeaderText = "Username";
                dgvControl.Columns[vdtAccountsByBureau.strPasswordColumn.ColumnName].HeaderText = "Password";
                // The numeric account type is hidden and the text column strAccountType is shown
                // first, so the visible order becomes Account Type, Username, Password.
                dgvControl.Columns[vdtAccountsByBureau.lngenmAccountTypeColumn.ColumnName].Visible = false;

                dgvControl.Columns["strAccountType"].HeaderText = "Account Type";
                dgvControl.Columns["strAccountType"].DisplayIndex = 0;
                dgvControl.Columns[vdtAccountsByBureau.strUsernameColumn.ColumnName].DisplayIndex = 1;
                dgvControl.Columns[vdtAccountsByBureau.strPasswordColumn.ColumnName].DisplayIndex = 2;

                /* 
                 *      Change the number of characters to display for masked password.  This is because the data grid will only show as many
                 *      characters as is length of the password, so to obfuscate the password it needs *'s repeated to the length of 
                 *      the password.
                */
                foreach (DataRow drAccountsByBureau in vdtAccountsByBureau.Rows)
                {
                    // The masked value overwrites the password in the bound DataTable itself, not
                    // just in the grid cell. Anything that later reads this table sees only the
                    // mask. The string cast throws if a password is DBNull.
                    drAccountsByBureau[vdtAccountsByBureau.strPasswordColumn.ColumnName] = objString.MaskPassword((string)drAccountsByBureau[vdtAccountsByBureau.strPasswordColumn.ColumnName]);
                }
            }

            return isSuccess;
        }

        #endregion Account Methods

        #region Account By DB Methods

        /// <summary>
        /// Same steps as PopulateAccountsByBureau, but GetRowsByDB takes no bureau key and fills
        /// the table with all the account rows it returns.
        /// </summary>
        public bool PopulateAccountsByDB(clsDataGridView vdgvControl)
        {
            bool isSuccess = true;

            BRASAVEL.clsAccount objAccount = new BRASAVEL.clsAccount();
            DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable dtAccountsByDB = new DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable();

            try
            {
                objAccount.GetRowsByDB(ref dtAccountsByDB);
                vdgvControl.dgvControl.DataSource = dtAccountsByDB;
                SetAccountsByDBHeaders(vdgvControl.dgvControl, dtAccountsByDB);
                HideKeyColumns(vdgvControl.dgvControl);
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Mirrors SetAccountsByBureauHeaders for the all-accounts table. The guard reads the
        /// passed grid while the edits go to this instance's dgvControl, and strAccountType is
        /// again looked up by a literal name. Passwords are overwritten with their masked form in
        /// the bound table.
        /// </summary>
        private bool SetAccountsByDBHeaders(System.Windows.Forms.DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable vdtAccountsByDB)
        {
            bool isSuccess = true;

            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Generic.clsString objString = new GalneRen.Generic.clsString();

            if (vdgvControl.Columns.Count > 0)
            {
                dgvControl.Columns[vdtAccountsByDB.strUsernameColumn.ColumnName].HeaderText = "Username";
                dgvControl.Columns[vdtAccountsByDB.strPasswordColumn.ColumnName].HeaderText = "Password";
                dgvControl.Columns[vdtAccountsByDB.lngenmAccountTypeColumn.ColumnName].Visible = false;

                dgvControl.Columns["strAccountType"].HeaderText = "Account Type";
                dgvControl.Columns["strAccountType"].DisplayIndex = 0;
                dgvControl.Columns[vdtAccountsByDB.strUsernameColumn.ColumnName].DisplayIndex = 1;
                dgvControl.Columns[vdtAccountsByDB.strPasswordColumn.ColumnName].DisplayIndex = 2;

                /* 
                 *      Change the number of characters to display for masked password.  This is because the data grid will only show as many
                 *      characters as is length of the password, so to obfuscate the password it needs *'s repeated to the length of 
                 *      the password.
                */
                foreach (DataRow drAccountsByDB in vdtAccountsByDB.Rows)
                {
                    drAccountsByDB[vdtAccountsByDB.strPasswordColumn.ColumnName] = objString.MaskPassword((string)drAccountsByDB[vdtAccountsByDB.strPasswordColumn.ColumnName]);
                }
            }

            return isSuccess;
        }

        #endregion Account By DB Methods

        #region Company Email Message Methods

        /// <summary>
        /// Populates datagrid with all payroll e-mail messages for a specified Company.
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vdgvControl"></param>
        /// <returns></returns>
        public bool PopulateCompanyEmailMessages(int vlngFKCompany, clsDataGridView vdgvControl)
        {
            bool isSuccess = true;

            BRASAVEL.clsCompanyEmailMessage objCompanyEmailMessage = new BRASAVEL.clsCompanyEmailMessage();
            DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable dtCompanyEmailMessages = new DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable();

            try
            {
                objCompanyEmailMessage.CompanyEmailMessagesForDGV(vlngFKCompany, ref dtCompanyEmailMessages);
                vdgvControl.dgvControl.DataSource = dtCompanyEmailMessages;
                // The header step runs before the two lookup columns exist, so it only renames
                // strName. The Recipient and Feature Action columns keep their DataColumn names as
                // headers.
                SetCompanyEmailMessagesHeaders(vdgvControl.dgvControl, dtCompanyEmailMessages);
                // The lookup columns are added to the same table the grid is bound to. Each call
                // creates its table fresh, so the fixed column names are not added twice, which
                // Columns.Add would reject with DuplicateNameException.
                CreateCompanyEmailMessageRecipientColumn(dtCompanyEmailMessages);
                CreateCompanyEmailMessageEmailFunctionColumn(dtCompanyEmailMessages);
                HideKeyColumns(vdgvControl.dgvControl);
                HideAdditionalColumns(vdgvControl.dgvControl);
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Only strName is relabelled, to "Message Name". The guard reads the passed grid, while
        /// the edit goes to this instance's dgvControl.
        /// </summary>
        private bool SetCompanyEmailMessagesHeaders(System.Windows.Forms.DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable vdtCompanyEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Generic.clsString objString = new GalneRen.Generic.clsString();

            if (vdgvControl.Columns.Count > 0)
            {
                dgvControl.Columns[vdtCompanyEmailMessages.strNameColumn.ColumnName].HeaderText = "Message Name";
            }

            return isSuccess;
        }

        /// <summary>
        /// Create a recipient column based on table column.
        /// </summary>
        /// <param name="dtCompanyEmailMessages"></param>
        private bool CreateCompanyEmailMessageRecipientColumn(DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable dtCompanyEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strRecipient = "";

            // Create new DataColumn, set DataType, ColumnName and add to DataTable.
            DataColumn dcColumn = new DataColumn();
            
            try
            {
                dcColumn.ColumnName = "Recipient";
                // Type.GetType("System.String") resolves to the same type as typeof(string).
                dcColumn.DataType = System.Type.GetType("System.String");
                dtCompanyEmailMessages.Columns.Add(dcColumn);

                // Add the lookup values for recipient enum to the data table
                foreach (DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVRow drCompanyEmailMessages in dtCompanyEmailMessages.Rows)
                {
                    objEnumConversion.GetRecipientFromEnum((GalneRen.Payroll.Enums.Recipient)drCompanyEmailMessages.lngenmRecipient, ref strRecipient);
                    // strRecipient is one variable reused across the loop and written into the
                    // current row after each conversion call.
                    drCompanyEmailMessages[dcColumn.ColumnName] = strRecipient;
                }
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Adds a string column named "Feature Action", including the space. It fills each row with
        /// text from GetEmailFunctionFromEnum for that row's lngenmFeatureAction value, cast to the
        /// Payroll EmailFunction enum.
        /// </summary>
        private bool CreateCompanyEmailMessageEmailFunctionColumn(DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable dtCompanyEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strEmailFunction = "";

            // Create new DataColumn, set DataType, ColumnName and add to DataTable.
            DataColumn dcColumn = new DataColumn();

            try
            {
                dcColumn.ColumnName = "Feature Action";
                dcColumn.DataType = System.Type.GetType("System.String");
                dtCompanyEmailMessages.Columns.Add(dcColumn);

                // Add the lookup values for email function enum to the data table
                foreach (DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVRow drCompanyEmailMessages in dtCompanyEmailMessages.Rows)
                {
                    objEnumConversion.GetEmailFunctionFromEnum((GalneRen.Payroll.Enums.EmailFunction)drCompanyEmailMessages.lngenmFeatureAction, ref strEmailFunction);
                    drCompanyEmailMessages[dcColumn.ColumnName] = strEmailFunction;
                }
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        #endregion Company Email Message Methods

        #region Database Email Message Methods

        /// <summary>
        /// Database-wide version of PopulateCompanyEmailMessages. The steps and their order are the
        /// same, but the table is filled without a company key.
        /// </summary>
        public bool PopulateDatabaseEmailMessages(clsDataGridView vdgvControl)
        {
            bool isSuccess = true;

            BRASAVEL.clsDatabaseEmailMessage objDatabaseEmailMessage = new BRASAVEL.clsDatabaseEmailMessage();
            DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable dtDatabaseEmailMessages = new DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable();

            try
            {
                objDatabaseEmailMessage.GetDatabaseEmailMessagesForDGV(ref dtDatabaseEmailMessages);
                vdgvControl.dgvControl.DataSource = dtDatabaseEmailMessages;
                SetDatabaseEmailMessagesHeaders(vdgvControl.dgvControl, dtDatabaseEmailMessages);
                CreateDatabaseEmailMessageRecipientColumn(dtDatabaseEmailMessages);
                CreateDatabaseEmailMessageEmailFunctionColumn(dtDatabaseEmailMessages);
                HideKeyColumns(vdgvControl.dgvControl);
                HideAdditionalColumns(vdgvControl.dgvControl);
                SetAllColumnsToReadOnly(vdgvControl.dgvControl);
            }
            catch (SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Same single relabel as SetCompanyEmailMessagesHeaders, applied to the database message
        /// table through this instance's dgvControl.
        /// </summary>
        private bool SetDatabaseEmailMessagesHeaders(System.Windows.Forms.DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable vdtDatabaseEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Generic.clsString objString = new GalneRen.Generic.clsString();

            if (vdgvControl.Columns.Count > 0)
            {
                dgvControl.Columns[vdtDatabaseEmailMessages.strNameColumn.ColumnName].HeaderText = "Message Name";
            }

            return isSuccess;
        }

        /// <summary>
        /// Create a recipient column based on table column.
        /// </summary>
        /// <param name="vdtDatabaseEmailMessages"></param>
        private bool CreateDatabaseEmailMessageRecipientColumn(DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable vdtDatabaseEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strRecipient = "";

            // Create new DataColumn, set DataType, ColumnName and add to DataTable.
            DataColumn dcColumn = new DataColumn();

            try
            {
                dcColumn.ColumnName = "Recipient";
                dcColumn.DataType = System.Type.GetType("System.String");
                vdtDatabaseEmailMessages.Columns.Add(dcColumn);

                // Add the lookup values for recipient enum to the data table
                foreach (DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVRow drDatabaseEmailMessages in vdtDatabaseEmailMessages.Rows)
                {
                    objEnumConversion.GetRecipientFromEnum((GalneRen.Payroll.Enums.Recipient)drDatabaseEmailMessages.lngenmRecipient, ref strRecipient);
                    drDatabaseEmailMessages[dcColumn.ColumnName] = strRecipient;
                }
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Adds and fills the "Feature Action" text column for the database message table from
        /// lngenmFeatureAction, as the company version does.
        /// </summary>
        private bool CreateDatabaseEmailMessageEmailFunctionColumn(DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable vdtDatabaseEmailMessages)
        {
            bool isSuccess = true;

            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strEmailFunction = "";

            // Create new DataColumn, set DataType, ColumnName and add to DataTable.
            DataColumn dcColumn = new DataColumn();

            try
            {
                dcColumn.ColumnName = "Feature Action";
                dcColumn.DataType = System.Type.GetType("System.String");
                vdtDatabaseEmailMessages.Columns.Add(dcColumn);

                // Add the lookup values for email function enum to the data table
                foreach (DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVRow drDatabaseEmailMessages in vdtDatabaseEmailMessages.Rows)
                {
                    objEnumConversion.GetEmailFunctionFromEnum((GalneRen.Payroll.Enums.EmailFunction)drDatabaseEmailMessages.lngenmFeatureAction, ref strEmailFunction);
                    drDatabaseEmailMessages[dcColumn.ColumnName] = strEmailFunction;
                }
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        #endregion Database Email Message Methods

        #region Resize And Scrolling Methods

        /// <summary>
        /// In multi-select mode, the rows returned are the ones whose colSelect checkbox cell
        /// converts to true, not the grid's highlighted rows. The grid must then have a column
        /// named colSelect. A null cell value converts to false and is skipped. In single-select
        /// mode, at most one row is returned: the row of the first selected cell.
        /// </summary>
        public List<DataGridViewRow> GetSelectedRows(DataGridView dgv)
        {
            List<DataGridViewRow> rows = new List<DataGridViewRow>();
            if (dgv.MultiSelect)
            {
                if (dgv.Rows.Count > 0)
                {
                    foreach (DataGridViewRow row in dgv.Rows)
                    {
                        if (Convert.ToBoolean(row.Cells["colSelect"].Value))
                            rows.Add(row);
                    }
                }
            }
            else
            {
                if (dgv.Rows.Count > 0 && dgv.SelectedCells.Count > 0)
                {
                    int intSelectedRowIndex = dgv.SelectedCells[0].RowIndex;
                    rows.Add(dgv.Rows[intSelectedRowIndex]);
                }
            }

            return rows;
        }

        /// <summary>
        /// Counts the same way as GetSelectedRows in multi-select mode. In single-select mode it
        /// uses the intCurrentRowIndex field instead of the grid's selected cells, so it returns 1
        /// whenever that index is 0 or more.
        /// </summary>
        public int GetSelectedRowCount(DataGridView dgv)
        {
            int intNumberOfSelectedRows = 0;

            if (dgv.MultiSelect)
            {
                if (dgv.Rows.Count > 0)
                {
                    foreach (DataGridViewRow row in dgv.Rows)
                    {
                        if (Convert.ToBoolean(row.Cells["colSelect"].Value))
                            intNumberOfSelectedRows++;
                    }
                }
            }
            else
            {
                if (intCurrentRowIndex > -1)
                {
                    intNumberOfSelectedRows = 1;
                }
                else
                {
                    intNumberOfSelectedRows = 0;
                }
            }

            return intNumberOfSelectedRows;
        }

        /// <summary>
        /// Returns a new typed table holding the activity types sorted by lngSortOrder. OrderBy is
        /// stable, so equal sort orders keep their input order. CopyToDataTable throws
        /// InvalidOperationException on an empty sequence, so the input must hold at least one row.
        /// </summary>
        private DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable ReOrderDataTableBySortOrder(DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypes)
        {
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypesReOrder = new DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable();
            DataTable dtActivityTypesToAdd = dtActivityTypes.Cast<DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow>()
                                                            .OrderBy(a => a.lngSortOrder)
                                                            .CopyToDataTable();
            // CopyToDataTable gives an untyped DataTable. Merging it into a fresh typed table
            // returns the sorted rows in the typed form that callers expect.
            dtActivityTypesReOrder.Merge(dtActivityTypesToAdd);
            return dtActivityTypesReOrder;
        }
        #endregion Resize And Scrolling Methods

        #region Employer's Declaration of Compliance Methods

        /// <summary>
        /// Populates the open file dialog onto the DataGridView.
        /// </summary>
        /// <param name="vobjDataGridView"></param>
        /// <param name="vobjOpenFileDialog"></param>
        /// <returns></returns>
        public bool PopulateImportFromFPSDataGrid(clsDataGridView vobjDataGridView, OpenFileDialog vobjOpenFileDialog)
        {
            bool isSuccess = true;

            try
            {
                // The column is rebuilt only while the grid has no rows. A second import therefore
                // appends file names below the existing ones instead of replacing them.
                if (vobjDataGridView.dgvControl.Rows.Count == 0)
                {
                    CreateSingleColumnHeader(vobjDataGridView, "strFileName", "File Name");
                }

                PopulateWithFileNamesOpenFileDialog(vobjDataGridView, vobjOpenFileDialog);
                // Switching to MultiSelect makes GetSelectedRows and GetSelectedRowCount read the
                // checkbox column instead of the selected cell.
                vobjDataGridView.dgvControl.MultiSelect = true;
                AddCheckBoxColumn(vobjDataGridView);
                vobjDataGridView.dgvControl.Columns["colSelect"].HeaderText = "Remove";
                SetFPSDataGridWidth(vobjDataGridView.dgvControl);
                vobjDataGridView.dgvControl.ClearSelection();
            }
            catch (SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Populates the DataGridView with the FPS file name.
        /// </summary>
        /// <param name="vobjDataGridView"></param>
        /// <param name="vobjOpenFileDialog"></param>
        /// <returns></returns>
        public bool PopulateWithFileNamesOpenFileDialog(clsDataGridView vobjDataGridView, OpenFileDialog vobjOpenFileDialog)
        {
            bool isSuccess = true;
            string strFileName = "";

            try
            {
                foreach (string strFilePath in vobjOpenFileDialog.FileNames)
                {
                    clsIO.GetFileNameFromPath(strFilePath, ref strFileName);
                    vobjDataGridView.dgvControl.Rows.Add(strFileName);
                    // Tags the last row in the grid, taken right after the add, with the full
                    // path.
                    vobjDataGridView.dgvControl.Rows[vobjDataGridView.dgvControl.Rows.Count - 1].Tag = strFilePath;
                }
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Creates a single column header for the import from FPS screen.
        /// </summary>
        /// <param name="vobjDataGridView"></param>
        /// <param name="strColumnName"></param>
        /// <param name="strColumnValue"></param>
        /// <returns></returns>
        public bool CreateSingleColumnHeader(clsDataGridView vobjDataGridView, string strColumnName, string strColumnValue)
        {
            bool isSuccess = true;

            try
            {
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Columns.Add(strColumnName, strColumnValue);
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }

            return isSuccess;
        }

        /// <summary>
        /// Changes the selection colours only on CurrentRow's own style, even when more rows are
        /// selected. The colours stay on that row's style afterwards.
        /// </summary>
        public void SetDGVRowSelectedColor(clsDataGridView vobjDataGridView)
        {
            try
            {
                if (vobjDataGridView.dgvControl.SelectedRows.Count > 0)
                {
                    vobjDataGridView.dgvControl.CurrentRow.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ControlDark;
                    vobjDataGridView.dgvControl.CurrentRow.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion Employer's Declaration of Compliance Methods

        #region CalculateTax Methods
        #region Tax Check Methods

        /// <summary>
        /// Renames the tax-check columns on this instance's dgvControl, using the typed table's
        /// column names as keys. There is no column-count guard, so each named column must already
        /// be in the grid, or the indexer throws.
        /// </summary>
        private void SetTaxCheckColumnHeaders(System.Windows.Forms.DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable vdtPayCheckTax)
        {
            dgvControl.Columns[vdtPayCheckTax.strClientNumberColumn.ColumnName].HeaderText = "Client Number";
            dgvControl.Columns[vdtPayCheckTax.strCompanyNameColumn.ColumnName].HeaderText = "Company";
            dgvControl.Columns[vdtPayCheckTax.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtPayCheckTax.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtPayCheckTax.strCurTaxCodeColumn.ColumnName].HeaderText = "Tax Code";
            dgvControl.Columns[vdtPayCheckTax.strPayrollStatusColumn.ColumnName].HeaderText = "Status";
            dgvControl.Columns[vdtPayCheckTax.lngTaxWMColumn.ColumnName].HeaderText = "TaxWM";
            dgvControl.Columns[vdtPayCheckTax.dblCalculatedCFTotalTaxablPayTDColumn.ColumnName].HeaderText = "Calculated CF Total Taxable Pay TD";
            dgvControl.Columns[vdtPayCheckTax.dblCFTotalTaxablePayTDColumn.ColumnName].HeaderText = "Saved CF Total Taxable Pay TD";
            dgvControl.Columns[vdtPayCheckTax.dblCFTotalTaxablePayTD_DifferenceColumn.ColumnName].HeaderText = "CF Taxable Pay TD Difference";
            dgvControl.Columns[vdtPayCheckTax.dblTaxColumn.ColumnName].HeaderText = "Incorrect saved Tax";
        }

        #endregion Tax Check Methods
        #endregion CalculateTax Methods

        #endregion Methods
    }
}
