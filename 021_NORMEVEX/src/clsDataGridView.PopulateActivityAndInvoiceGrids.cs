/*
 * Fills Windows Forms grids for activities, auto-enrolment status, regular charges, price list
 * bands, AE health checks, P60 emails and invoices, using typed data tables fetched through
 * business-layer objects. Most populate methods follow one sequence: copy paging values into a
 * domain filter, fetch a typed table, unbind and clear the grid, and, only if rows came back, bind
 * the table and run the shared helpers for key columns, derived columns, headers, hidden columns,
 * widths, read-only state, sorting and selection. The instance fields objDALPagingFilters,
 * pnlPaging, the per-domain filter objects and enmDataGridViewType carry state between calls.
 * PageActivityDataGridView stores the paging filters and panel in those fields before calling
 * paging helpers that take no arguments. SQL and other exceptions propagate to the caller, so a
 * false return means a fetch or derived-column step reported failure.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Windows.Forms;
using GalneRen.PL.DataGridView.Enums;
using GalneRen.Generic.Constants;
using BRASAVEL;
using DORVAVO;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

#endregion

namespace NORMEVEX
{
    /// <summary>
    /// 
    /// The clsDataGridView class is used as a data grid management component in the setup of a page.
    /// It handles the management of the data grid in a number of ways, including:
    /// 
    ///     - Filling the grid
    ///     - Setting the headers of the grid
    ///     - Setting the width of the columns in the grid
    ///     - Init the paging filter control for the page
    /// 
    /// </summary>
    public partial class clsDataGridView
    {
        /// <summary>
        /// 
        /// This procedure fills the activity grid with the current page of activities and, when a paging panel
        /// is supplied, initialises the paging buttons and the display of the grid.
        /// 
        /// </summary>
        /// <param name="vobjDataGridView"> The grid component whose control is filled. </param> 
        /// <param name="vdtActivity"> The activity rows to display. </param> 
        /// <param name="vobjDALFilters"> The paging filters (page number and rows per page). </param> 
        /// <param name="vpnlPaging"> The panel holding the paging buttons. </param> 
        public bool PageActivityDataGridView(clsDataGridView vobjDataGridView, dstxActivities.vwActivitiesDataTable vdtActivity, clsDALFilters vobjDALFilters, Panel vpnlPaging)
        {
            // This flag is never set to false, so this method returns true or throws.
            bool blnReturn = true;
            // The new Button is only a placeholder until GetCurrentPageButton replaces it.
            Button btn = new Button();
            int intLandingPageNumber;
            // This untyped table receives the slice of rows for the current page when client-side
            // paging applies.
            DataTable dtReport = new DataTable();

            try
            {
                // The filters and panel are stored in instance fields before SetPagingButtons and
                // GetCurrentPageButton run, because those helpers take no arguments.
                objDALPagingFilters = vobjDALFilters;
                pnlPaging = vpnlPaging;

                // Paging happens here in memory, and only when the table holds more rows than one
                // page; otherwise the whole table is bound and the page number is not used to
                // select rows.
                if (vdtActivity.Rows.Count > vobjDALFilters.intRowsPerPage)
                {
                    // Skip and Take pick the requested page; with 45 rows, 20 per page and page 3,
                    // Skip(40) and Take(20) leave rows 41 to 45. If the page lies past the last
                    // row, the sequence is empty and CopyToDataTable throws
                    // InvalidOperationException, which the catch rethrows.
                    var resultList = (from data in vdtActivity.AsEnumerable()
                                      select data).Skip((vobjDALFilters.intPageNumber - 1) * (vobjDALFilters.intRowsPerPage)).Take(vobjDALFilters.intRowsPerPage);
                    // Merge into the empty table copies both schema and rows, so the bound slice
                    // keeps the typed table's column names that the header and hiding helpers rely
                    // on.
                    dtReport.Merge(resultList.CopyToDataTable());
                    vobjDataGridView.dgvControl.DataSource = dtReport;
                }
                else
                {
                    // When everything fits on one page, the typed table itself is bound and no
                    // copy is made.
                    vobjDataGridView.dgvControl.DataSource = vdtActivity;
                }

                // Without a paging panel only the data source is set; headers, hidden columns,
                // read-only state and sorting are left as they were.
                if (pnlPaging != null)
                {
                    SetPagingButtons();

                    btn = GetCurrentPageButton();
                    // The current page number comes from the button caption; text that is not a
                    // whole number makes Convert.ToInt32 throw FormatException.
                    intLandingPageNumber = Convert.ToInt32(btn.Text);
                    // This integer ceiling division counts a partial last page: 45 rows at 20 per
                    // page give (45 + 19) / 20 = 3 pages, 40 rows give 59 / 20 = 2, and 0 rows
                    // give 0.
                    intTotalNumberOfPages = (vdtActivity.Rows.Count + vobjDALFilters.intRowsPerPage - 1) / vobjDALFilters.intRowsPerPage;

                    // This tests this instance's own grid, while the formatting below acts on
                    // vobjDataGridView's grid; the two are the same control only when the caller
                    // passes this instance.
                    if (dgvControl.Rows.Count > 0)
                    {
                        pnlPaging.Enabled = true;
                        // The current page button is passed in so its design can be set apart from
                        // the other paging buttons.
                        SetAllPagingButtonDesigns(btn);
                        HideKeyColumns(vobjDataGridView.dgvControl);
                        // Headers are named from the full typed table even when the bound source
                        // is the merged slice, which works because Merge kept the same column
                        // names.
                        SetActivityManagementColumnHeaders(vobjDataGridView.dgvControl, vdtActivity);
                        HideAdditionalColumns(vobjDataGridView.dgvControl);
                        SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                        // The false argument here differs from the payroll user activity grid,
                        // which passes true for the same row colouring step.
                        SetWarningDataGridRowColor(vobjDataGridView.dgvControl, false);
                        DisableSorting(vobjDataGridView);
                        // Height is adjusted only on this paged path; no other populate method in
                        // this class part calls it.
                        ResizeDatagridHeight(vobjDataGridView);
                    }
                    else
                    {
                        // An empty grid resets the stored page number to 1 and disables the panel,
                        // so the next fetch starts from the first page.
                        objDALPagingFilters.intPageNumber = 1;
                        pnlPaging.Enabled = false;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fetches user activity rows for the current page and section, replaces the synthetic
        /// progress column with a derived one, and binds and formats the payroll user activity
        /// grid; returns the fetch result unless building the progress column fails.
        /// </summary>
        public bool PopulatePayrollUserActivityDataGrid(clsDataGridView vobjDataGridView)
        {
            bool blnReturn = true;

            clsActivity objBLLActivity = new clsActivity();
            clsDALActivity objDALActivity = new clsDALActivity();

            dstxActivities.vwActivitiesDataTable vdtActivity = new dstxActivities.vwActivitiesDataTable();

            try
            {
                // Page number, rows per page and section are copied from the shared paging
                // filters, so PageActivityDataGridView or another caller must have set
                // objDALPagingFilters first.
                objDALActivityFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALActivityFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALActivityFilters.intFKSection = objDALPagingFilters.intFKSection;

                // The fetch's own result becomes the return value; it is overwritten later only
                // when the progress column cannot be built.
                blnReturn = objBLLActivity.GetUserActivityCompanyLinkRows(ref vdtActivity, objDALActivityFilters);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                // On an empty result the grid is left with no columns and no rows, and the fetch
                // result is returned.
                if (vdtActivity.Rows.Count > 0)
                {
                    // Columns are removed from the table before binding, so the grid never
                    // generates columns for them.
                    RemoveColumnsFromPayrollUserActivityManagementDataTable(vdtActivity);

                    // The derived progress column is built from the lngenmProgressColumn values;
                    // on success the source column is dropped so only the derived one shows, while
                    // on failure the source column stays, the grid is still bound, and false is
                    // returned.
                    if (CreatePayrollUserActivityProgressColumn(vdtActivity, vdtActivity.lngenmProgressColumn.ColumnName))
                    {
                        vdtActivity.Columns.Remove(vdtActivity.lngenmProgressColumn);
                    }
                    else
                    {
                        blnReturn = false;
                    }

                    // Binding happens only after the table has reached its final shape, so the
                    // generated columns match it.
                    vobjDataGridView.dgvControl.DataSource = vdtActivity;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetPayrollUserActivityManagementColumnHeaders(vobjDataGridView.dgvControl, vdtActivity);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetPayrollUserActivityManagementDataGridWidth(vobjDataGridView.dgvControl, vdtActivity);
                    SetWarningDataGridRowColor(vobjDataGridView.dgvControl, true);
                    DisableSorting(vobjDataGridView);
                    // This grid starts with its first row selected, whereas the AE health check,
                    // P60 and invoice grids clear their selection instead.
                    SelectFirstRow(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                // Setting the flag before rethrowing does not reach the caller; the exception is
                // what signals the failure.
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
		/// This method will retrieve the Company Auto Enrolment Status information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
		/// 
		/// </summary>
        public bool PopulateCompanyAutoEnrolmentStatusDataGrid(clsDataGridView vobjDataGridView, ref dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable rdtCompanyAutoEnrolmentStatusFields)
        {
			// The table is passed by ref, so the caller keeps the fetched rows and the added
			// Staging Date column after the grid is bound.
			bool blnReturn = true;

            clsPensionFund objBLLPensionFund = new clsPensionFund();
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();

            try
            {
                // Auto-enrolment status uses its own pension fund filter object, loaded from the
                // shared paging filters before each fetch.
                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                blnReturn = objBLLPensionFund.GetCompanyAutoEnrolmentStatusRows(ref rdtCompanyAutoEnrolmentStatusFields, objDALPensionFundFilters);
                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

				if (rdtCompanyAutoEnrolmentStatusFields.Rows.Count > 0)
                {
                    // Unwanted columns are removed and the staging date column is added before
                    // binding, so the generated grid columns already match the final table.
                    RemoveColumnsFromCompanyAutoEnrolmentStatusDataTable(rdtCompanyAutoEnrolmentStatusFields);

                    // The text column must exist before SetCompanyAutoEnrolmentStatusColumnHeaders
                    // and SetCompanyAutoEnrolmentDataGridWidth run, since both are called later
                    // with this table.
                    CreateStagingDateColumn(rdtCompanyAutoEnrolmentStatusFields);

                    // The check box column is added here before binding, while the AE health check
                    // grid adds it after binding.
                    AddCheckBoxColumn(vobjDataGridView);
                    vobjDataGridView.dgvControl.DataSource = rdtCompanyAutoEnrolmentStatusFields;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentStatusColumnHeaders(vobjDataGridView.dgvControl, rdtCompanyAutoEnrolmentStatusFields);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    // The view column is added after the extra columns are hidden and before
                    // everything is made read-only.
                    AddViewColumn(vobjDataGridView);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentDataGridWidth(vobjDataGridView.dgvControl, rdtCompanyAutoEnrolmentStatusFields);
                    DisableSorting(vobjDataGridView);
                    SelectFirstRow(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

			return blnReturn;
		}

        /// <summary>
        /// Adds a string column named Staging Date if it is not already present and writes into it,
        /// for each row, the duty start date or an empty string; returns true or throws.
        /// </summary>
        private bool CreateStagingDateColumn(dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable vdtCompanyAutoEnrolmentStatusFields)
        {
            bool blnReturn = true;
            DataColumn objDataColumn = new DataColumn();

            try
            {
                // The name is checked by value, so a table that already has this column keeps it
                // and the new DataColumn object is simply never added.
                objDataColumn.ColumnName = "Staging Date";
                objDataColumn.DataType = typeof(string);

                if (!vdtCompanyAutoEnrolmentStatusFields.Columns.Contains(objDataColumn.ColumnName))
                {
                    vdtCompanyAutoEnrolmentStatusFields.Columns.Add(objDataColumn);
                }

                // Rows are written by column name, so this loop also fills a Staging Date column
                // that existed before this call.
                foreach (dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2Row drStagingDate in vdtCompanyAutoEnrolmentStatusFields.Rows)
                {
                    // Only dates later than the default-value sentinel count as real; a date equal
                    // to or before it shows as an empty string.
                    if (drStagingDate.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // The custom format gives a two-digit day, a two-digit month and a
                        // four-digit year; in a .NET custom format the slash is replaced by the
                        // current culture's date separator.
                        drStagingDate[objDataColumn.ColumnName] = drStagingDate.dtmDutyStart.ToString("dd/MM/yyyy");
                    }
                    else
                    {
                        drStagingDate[objDataColumn.ColumnName] = "";
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
        /// This method will retrieve the Manage Regular Charges information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateManageRegularChargesDataGrid(clsDataGridView vobjDataGridView)
        {
            // Manage regular charges has no paging or filter; every lookup row is fetched.
            bool blnReturn = true;

            clsLURegularCharge objBLLLURegularCharge = new clsLURegularCharge();
            dstLURegularCharge.tblLURegularChargeDataTable vdtLURegularCharge = new dstLURegularCharge.tblLURegularChargeDataTable();

            try
            {
                blnReturn = objBLLLURegularCharge.GetLURegularChargeRows(ref vdtLURegularCharge);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtLURegularCharge.Rows.Count > 0)
                {
                    // Here the table is bound first and the amount type and amount columns are
                    // created afterwards, unlike the auto-enrolment path, which shapes the table
                    // before binding; headers and widths are set after both columns exist.
                    vobjDataGridView.dgvControl.DataSource = vdtLURegularCharge;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    CreateManageRegularChargeAmountTypeColumn(vdtLURegularCharge);
                    CreateManageRegularChargeAmountColumn(vdtLURegularCharge);
                    SetManageRegularChargesColumnHeaders(vobjDataGridView.dgvControl, vdtLURegularCharge);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetManageRegularChargesDataGridWidth(vobjDataGridView.dgvControl, vdtLURegularCharge);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads the bands of one price list, chosen by vlngFKPriceList, and binds them with no
        /// derived columns; returns the fetch result.
        /// </summary>
        public bool PopulatePriceListBandsDataGrid(int vlngFKPriceList, clsDataGridView vobjDataGridView)
        {
            bool blnReturn = true;

            clsPriceListBand objBLLPriceListBand = new clsPriceListBand();
            dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable vdtPriceListBand = new dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable();

            try
            {
                blnReturn = objBLLPriceListBand.GetPriceListBandsForDisplayByPriceList(vlngFKPriceList, ref vdtPriceListBand);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtPriceListBand.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtPriceListBand;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetPriceListBandsColumnHeaders(vobjDataGridView.dgvControl, vdtPriceListBand);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetPriceListBandsDataGridWidth(vobjDataGridView.dgvControl, vdtPriceListBand);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
		/// This method returns the total number of rows available for the grid type,
        /// by retrieving all the AE Health Check rows from the database.
		/// 
		/// </summary>
        public bool GetTotalNumberOfRows(ref int rintNumberofRows)
        {
			// Counts AE health check rows only when this grid's type is AEHealthCheck; for any
			// other type it returns true and leaves rintNumberofRows untouched.
			bool blnReturn = true;

            clsAEHealthCheck objBLLAEHealthCheck = new clsAEHealthCheck();
            dstxAEHealthCheck.vwAEHealthCheckDataTable vdtAEHealthCheck = new dstxAEHealthCheck.vwAEHealthCheckDataTable();

            try
            {
                if (enmDataGridViewType == DataGridViewType.AEHealthCheck)
                {
                    // Page 1 with 1,000,000 rows per page is used to pull every row in a single
                    // page so the row count can be read from it; those values stay in
                    // objDALCompanyFilters until PopulateAEHealthCheckDataGrid overwrites them.
                    objDALCompanyFilters.intPageNumber = 1;
                    objDALCompanyFilters.intRowsPerPage = 1000000;

                    // If the fetch reports false, the count is left as passed in and the method
                    // still returns true.
                    if (ReturnAEHealthCheckDataTable(ref vdtAEHealthCheck))
                    {
                        rintNumberofRows = vdtAEHealthCheck.Rows.Count;
                        blnReturn = true;
                    }
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

			return blnReturn;
		}

        /// <summary>
        /// Both AE health check callers funnel through here, and the fetch reads the
        /// objDALCompanyFilters field, so the page number and rows per page must be set on it
        /// before this call.
        /// </summary>
        private bool ReturnAEHealthCheckDataTable(ref dstxAEHealthCheck.vwAEHealthCheckDataTable rdtAEHealthCheck)
        {
            bool blnReturn = true;

            clsAEHealthCheck objBLLAEHealthCheck = new clsAEHealthCheck();

            try
            {
                blnReturn = objBLLAEHealthCheck.GetRowsForAEHealthCheck(ref rdtAEHealthCheck, objDALCompanyFilters);
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
		/// This method will retrieve the AE Health Check information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
		/// 
		/// </summary>
        public bool PopulateAEHealthCheckDataGrid(clsDataGridView vobjDataGridView)
        {
			bool blnReturn = true;

            clsAEHealthCheck objBLLAEHealthCheck = new clsAEHealthCheck();
            dstxAEHealthCheck.vwAEHealthCheckDataTable vdtAEHealthCheck = new dstxAEHealthCheck.vwAEHealthCheckDataTable();

            try
            {
                // Only page number and rows per page are copied here; unlike the activity and
                // pension fund filters, the section is not.
                objDALCompanyFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALCompanyFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;

                // The grid is cleared only if the fetch succeeds; on a false fetch the previous
                // contents stay on screen and false is returned.
                if (ReturnAEHealthCheckDataTable(ref vdtAEHealthCheck))
                {
                    vobjDataGridView.dgvControl.DataSource = null;
                    vobjDataGridView.dgvControl.Columns.Clear();
                    vobjDataGridView.dgvControl.Rows.Clear();

                    if (vdtAEHealthCheck.Rows.Count > 0)
                    {
                        vobjDataGridView.dgvControl.DataSource = vdtAEHealthCheck;
                        HideKeyColumns(vobjDataGridView.dgvControl);
                        // The check box column is added after binding and after the key columns
                        // are hidden.
                        AddCheckBoxColumn(vobjDataGridView);
                        SetAEHealthCheckColumnHeaders(vobjDataGridView.dgvControl, vdtAEHealthCheck);
                        HideAdditionalColumns(vobjDataGridView.dgvControl);
                        SetAEHealthCheckDataGridWidth(vobjDataGridView.dgvControl, vdtAEHealthCheck);
                        SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                        DisableSorting(vobjDataGridView);
                        // Selection is cleared so that no row appears chosen until the user picks
                        // one.
                        vobjDataGridView.dgvControl.ClearSelection();
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

			return blnReturn;
		}

        /// <summary>
        /// Expects columns named colSelect and strFileName; the string indexer returns null for a
        /// missing name, so the width assignment would then throw NullReferenceException.
        /// </summary>
        private void SetFPSDataGridWidth(System.Windows.Forms.DataGridView dgvControl)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5f, dgvControl.Width);
            // DisplayIndex 0 moves the select column to the far left, wherever it sits in the
            // collection.
            dgvControl.Columns["colSelect"].DisplayIndex = 0;

            dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;

            dgvControl.Columns["strFileName"].Width = intConvertColumnWidthFromPercentToPixels(85f, dgvControl.Width);
        }

        /// <summary>
		/// 
		/// Calculates the width of an AE Health Check DataGridView control and applies the width to the various columns
		/// in the DataGridView. The widths applied to the various columns are based on a percentage scale
		/// with each column holding a preset percentage of the total DataGridView width.
		/// 
		/// </summary>
		/// <param name="dgvControl"> The DataGridView control instance to which the calculations
		/// will be applied. </param>
		/// <param name="vdtAEHealthCheck"> The AE Health Check data table whose column names
        /// identify the grid columns to size. </param>
        private void SetAEHealthCheckDataGridWidth(System.Windows.Forms.DataGridView dgvControl, dstxAEHealthCheck.vwAEHealthCheckDataTable vdtAEHealthCheck)
        {
            // The select column is sized and moved to the front only for multi-select grids; with
            // it the listed columns take 7.5 + 9 + 20 + 10 + 10 + 7 + 13 + 13 = 89.5 percent of
            // the grid width, and without it 82 percent.
            if (dgvControl.MultiSelect)
            {
                dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5f, dgvControl.Width);
                dgvControl.Columns["colSelect"].DisplayIndex = 0;

                dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }

            // Each width is a fixed percentage of the grid's current pixel width, so resizing the
            // grid later does not rescale these columns.
            dgvControl.Columns[vdtAEHealthCheck.strClientNumberColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(9.0f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strCompanyNameColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(20f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strSurnameColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(10f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strForenamesColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(10f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strStaffNoColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(7f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strIssueColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(13f, dgvControl.Width);
            dgvControl.Columns[vdtAEHealthCheck.strFixColumn.ColumnName].Width
                = intConvertColumnWidthFromPercentToPixels(13f, dgvControl.Width);
        }

        /// <summary>
        /// 
		/// This method will retrieve the P60 Email information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
		/// 
		/// </summary>
        public bool PopulateEmployeesForEmailP60ByCompany(int vlngFKCompany, int vlngFKDivision, int vlngFKDepartment, int vlngFKLocation, int vlngFKEmployee
            , bool vblnAlreadySent, clsDataGridView vobjDataGridView)
        {
			// Loads employees for P60 email, filtered by company, division, department, location,
			// employee and whether the P60 was already sent, then binds them and adds a send
			// status column.
			bool blnReturn = true;

            clsEmployee objBLLEmployee = new clsEmployee();
            dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable vdtEmployeesForP60ByCompany = new dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable();

            try
            {
                blnReturn = objBLLEmployee.GetEmployeesForEmailP60ByCompany(vlngFKCompany, vlngFKDivision, vlngFKDepartment, vlngFKLocation
                    , vlngFKEmployee, vblnAlreadySent, ref vdtEmployeesForP60ByCompany);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtEmployeesForP60ByCompany.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtEmployeesForP60ByCompany;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // The send status column is created after binding and before the headers and
                    // widths that use it.
                    CreateSendP60StatusColumn(vdtEmployeesForP60ByCompany);
                    SetEmployeesForEmailP60ByCompanyHeaders(vobjDataGridView.dgvControl, vdtEmployeesForP60ByCompany);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetEmployeesForEmailP60ByCompanyDataGridWidth(vobjDataGridView.dgvControl, vdtEmployeesForP60ByCompany);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

			return blnReturn;
		}

        /// <summary>
        /// 
        /// This method will retrieve the Company Regular Charges information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateCompanyRegularChargesDataGrid(clsDataGridView vobjDataGridView, int lngFKCompany)
        {
            // Loads the regular charges of one company, chosen by lngFKCompany, and adds amount
            // and rate columns after binding.
            bool blnReturn = true;

            clsCompanyRegularCharge objBLLCompanyRegularCharge = new clsCompanyRegularCharge();
            dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable vdtCompanyRegularCharge = new dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable();

            try
            {
                blnReturn = objBLLCompanyRegularCharge.GetCompanyRegularChargesByCompany(lngFKCompany, ref vdtCompanyRegularCharge);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtCompanyRegularCharge.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtCompanyRegularCharge;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    CreateCompanyRegularChargeAmountColumn(vdtCompanyRegularCharge);
                    CreateCompanyRegularChargeRateColumn(vdtCompanyRegularCharge);
                    SetCompanyRegularChargesColumnHeaders(vobjDataGridView.dgvControl, vdtCompanyRegularCharge);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetCompanyRegularChargesDataGridWidth(vobjDataGridView.dgvControl, vdtCompanyRegularCharge);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
        /// This method will retrieve the Company Invoice Status information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateCompanyInvoiceStatusBySection(clsDataGridView vobjDataGridView)
        {
            // Unlike the activity and pension fund grids, the whole shared paging filter object is
            // passed to the fetch, not copied into a domain filter first.
            bool blnReturn = true;

            clsInvoice objBLLInvoice = new clsInvoice();
            dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable vdtCompanyInvoiceStatus = new dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable();

            try
            {
                blnReturn = objBLLInvoice.GetCompanyInvoiceStatusBySection(objDALPagingFilters, ref vdtCompanyInvoiceStatus);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtCompanyInvoiceStatus.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtCompanyInvoiceStatus;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // The next invoice due and status columns are created before the check box
                    // column is added and before headers are set.
                    CreateNextInvoiceDueColumn(vdtCompanyInvoiceStatus);
                    CreateInvoiceStatusColumn(vdtCompanyInvoiceStatus);
                    AddCheckBoxColumn(vobjDataGridView);
                    SetCompanyInvoiceStatusColumnHeaders(vobjDataGridView.dgvControl, vdtCompanyInvoiceStatus);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetCompanyInvoiceStatusDataGridWidth(vobjDataGridView.dgvControl, vdtCompanyInvoiceStatus);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
        /// This method will retrieve the Invoice Dashboard information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateInvoiceDashboard(clsDataGridView vobjDataGridView, ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtInvoiceDashboard)
        {
            // The dashboard table is passed by ref so the caller keeps the fetched rows and the
            // derived status column.
            bool blnReturn = true;

            clsInvoice objBLLInvoice = new clsInvoice();

            try
            {
                blnReturn = objBLLInvoice.GetInvoiceDashboard(ref rdtInvoiceDashboard);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtInvoiceDashboard.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = rdtInvoiceDashboard;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    CreateInvoiceDashboardStatusColumn(rdtInvoiceDashboard);
                    AddCheckBoxColumn(vobjDataGridView);
                    SetInvoiceDashboardColumnHeaders(vobjDataGridView.dgvControl, rdtInvoiceDashboard);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetInvoiceDashboardDataGridWidth(vobjDataGridView.dgvControl, rdtInvoiceDashboard);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    // The handler is attached with += on every call that finds rows and is not
                    // removed in this method, so each repeated population adds one more
                    // subscription of the same handler.
                    vobjDataGridView.dgvControl.CellValueChanged += new DataGridViewCellEventHandler(dgv_OnCellValueChanged);
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
        /// This method will retrieve the Invoice Distribution information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateInvoiceDistribution(clsDataGridView vobjDataGridView, ref dstxInvoiceDistribution.vwInvoiceDistributionDataTable rdtInvoiceDistribution)
        {
            // The distribution table is passed by ref so the caller keeps the fetched rows and the
            // derived money columns.
            bool blnReturn = true;

            clsInvoice objBLLInvoice = new clsInvoice();

            try
            {
                blnReturn = objBLLInvoice.GetInvoiceDistribution(ref rdtInvoiceDistribution);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtInvoiceDistribution.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = rdtInvoiceDistribution;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // The check box column is added before the five derived columns are created,
                    // and all of them exist before headers and widths are applied.
                    AddCheckBoxColumn(vobjDataGridView);
                    CreateInvoiceDistributionSubTotalColumn(rdtInvoiceDistribution);
                    CreateInvoiceDistributionDiscountColumn(rdtInvoiceDistribution);
                    CreateInvoiceDistributionVATPercColumn(rdtInvoiceDistribution);
                    CreateInvoiceDistributionVATAmountColumn(rdtInvoiceDistribution);
                    CreateInvoiceDistributionTotalColumn(rdtInvoiceDistribution);
                    SetInvoiceDistributionColumnHeaders(vobjDataGridView.dgvControl, rdtInvoiceDistribution);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetInvoiceDistributionDataGridWidth(vobjDataGridView.dgvControl, rdtInvoiceDistribution);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// 
        /// This method will retrieve the Invoice Items information from the database and then
        /// load the information into a data Table which then populates the
        /// grid. As well, it adjusts the width of the columns appropriately.
        /// 
        /// </summary>
        public bool PopulateInvoiceItemsByInvoice(clsDataGridView vobjDataGridView, int lngFKInvoice)
        {
            // Loads the items of one invoice, chosen by lngFKInvoice, and adds rate, quantity and
            // total columns after binding.
            bool blnReturn = true;

            clsInvoiceItem objBLLInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable vdtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();

            try
            {
                blnReturn = objBLLInvoiceItem.GetRowsByFKInvoice(lngFKInvoice, ref vdtInvoiceItem);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (vdtInvoiceItem.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtInvoiceItem;
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    CreateBuildInvoiceItemRateColumn(vdtInvoiceItem);
                    CreateBuildInvoiceItemQuantityColumn(vdtInvoiceItem);
                    CreateBuildInvoiceItemTotalColumn(vdtInvoiceItem);
                    SetInvoiceItemColumnHeaders(vobjDataGridView.dgvControl, vdtInvoiceItem);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    // In this grid all columns are made read-only before widths are set; the other
                    // grids set widths first, so the two steps do not depend on each other here.
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetInvoiceItemsDataGridWidth(vobjDataGridView.dgvControl, vdtInvoiceItem);
                    DisableSorting(vobjDataGridView);
                }
            }
            catch (SqlException objSqlException)
            {
                blnReturn = false;
                throw objSqlException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }
    }
}
