/*
 * Builds the Windows Forms grids for companies and employees without passwords, pension provider
 * API submissions, and the auto enrolment summary, activity, contribution and post staging views,
 * and keeps row highlighting in step with the user. Each Populate method fills a typed DataTable
 * through a business-layer object. It then unbinds and empties the grid. Only when rows came back
 * does it bind the table and run a fixed chain of column helpers. The auto enrolment methods first
 * copy page number, rows per page and section from objDALPagingFilters into
 * objDALPensionFundFilters, so the query sees the current page. Single-select grids get a View
 * icon column whose image the RowEnter and RowLeave handlers swap, and those handlers update the
 * shared intCurrentRowIndex. Multi-select grids get a colSelect checkbox column whose handlers
 * recolour checked rows and let the header toggle all rows.
 */
using System;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;

using System.Drawing;

using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Extended;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        /// <summary>
        /// The table is passed by ref and filled here, so the caller also holds the fetched rows
        /// after the call. The return value is the fetch's own outcome. The grid is always emptied,
        /// so an empty result leaves a grid with no columns at all rather than headers over no
        /// rows.
        /// </summary>
        public bool PopulateCompaniesWithoutPassword(clsDataGridView vobjDataGridView, ref dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable rdtCompaniesWithoutPassword)
        {
            var blnOutcome = true;
            var objCompanies = new clsCompany();

            try
            {
                // The grid is still rebuilt when this returns false, as long as the table holds
                // rows; false only reaches the caller as the method result.
                blnOutcome = objCompanies.GetCompaniesWithNoPassword(ref rdtCompaniesWithoutPassword);

                // Unbinding before clearing makes the column and row clears act on an unbound
                // grid, so no columns or rows from the previous table survive into the new
                // binding.
                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtCompaniesWithoutPassword.Rows.Count > 0)
                {
                    // Binding auto-generates one column per table column; every helper below
                    // relies on those generated columns being present.
                    vobjDataGridView.dgvControl.DataSource = rdtCompaniesWithoutPassword;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // Does nothing unless the grid is in MultiSelect mode. When it acts, it
                    // appends the colSelect column after the generated ones and attaches the
                    // checkbox handlers.
                    AddCheckBoxColumn(vobjDataGridView);
                    SetCompaniesWithoutPasswordsColumnHeaders(vobjDataGridView.dgvControl, rdtCompaniesWithoutPassword);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetCompaniesWithoutPasswordDataGridWidth(vobjDataGridView.dgvControl, rdtCompaniesWithoutPassword);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    // Runs after the checkbox column is added, so that column is also made
                    // non-sortable; a column added after this call would keep its own sort mode.
                    DisableSorting(vobjDataGridView);
                    // Leaves the freshly bound grid with no highlighted row, so nothing appears
                    // chosen until the user acts.
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException rsqlException)
            {
                // An exception is rethrown to the caller, so false is only returned when the fetch
                // itself reports failure and never because of an error.
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Same sequence as the companies grid: fetch into the by-ref table, clear the grid, and
        /// only when rows exist bind, add the multi-select checkbox, set headers, hide columns,
        /// size, lock and unselect.
        /// </summary>
        public bool PopulateEmployeesWithoutPassword(clsDataGridView vobjDataGridView, ref dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable rdtEmployeesWithoutPassword)
        {
            var blnOutcome = true;
            var objEmployees = new clsEmployee();

            try
            {
                // The fetch result is the value returned unless an exception is thrown; a false
                // result does not stop the grid from being rebuilt from whatever rows the table
                // holds.
                blnOutcome = objEmployees.GetEmployeesWithNoPassword(ref rdtEmployeesWithoutPassword);
                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtEmployeesWithoutPassword.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = rdtEmployeesWithoutPassword;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    AddCheckBoxColumn(vobjDataGridView);
                    SetEmployeesWithoutPasswordsColumnHeaders(vobjDataGridView.dgvControl, rdtEmployeesWithoutPassword);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetEmployeesWithoutPasswordDataGridWidth(vobjDataGridView.dgvControl, rdtEmployeesWithoutPassword);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Unlike the auto enrolment grids, which reshape their table before binding, this method
        /// runs its table-side column step after the table is already bound. It then resizes the
        /// grid height once the rows are in place.
        /// </summary>
        public bool PopulatePensionProviderAPISubmissionDataGrid(clsDataGridView vobjDataGridView, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmission)
        {
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();

            try
            {
                blnOutcome = objPensionFunds.GetPensionProviderAPISubmissions(ref rdtPensionProviderAPISubmission);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtPensionProviderAPISubmission.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = rdtPensionProviderAPISubmission;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // Receives the bound table rather than the grid, so anything it changes in the
                    // table is reflected through the existing binding.
                    CreatePensionProviderAPISubmissionColumns(rdtPensionProviderAPISubmission);
                    SetPensionProviderAPISubmissionColumnHeaders(vobjDataGridView.dgvControl, rdtPensionProviderAPISubmission);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    // Called only when rows exist, after columns are final, so the height is
                    // worked out from the populated grid.
                    ResizeDatagridHeight();
                    vobjDataGridView.dgvControl.ClearSelection();
                }
            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Select the First Row if the data grid is populated.
        /// </summary>
        public void SelectFirstRow(clsDataGridView vobjDataGridView)
        {
            // Acts only when the grid has rows and is single-select. In every other case,
            // including any MultiSelect grid, the selection is simply cleared, so multi-select
            // grids never start with a selected row.
            if (vobjDataGridView.dgvControl.Rows.Count > 0 && (vobjDataGridView.dgvControl.MultiSelect == false))
            {
                vobjDataGridView.dgvControl.Rows[0].Selected = true;
                if (vobjDataGridView.dgvControl.Columns["colView"] != null)
                {
                    // The white icon marks the selected row, the same image dgv_RowEnter sets for
                    // a selected row.
                    vobjDataGridView.dgvControl.Rows[0].Cells["colView"].Value = Resource1.View_Icon_White;
                }
                // Columns are scanned in collection order to find the first visible one, because a
                // hidden cell cannot be made the current cell. For example, with hidden key
                // columns at index 0 and 1 and a visible column at index 2, the current cell
                // becomes row 0, column 2.
                foreach (DataGridViewColumn col in vobjDataGridView.dgvControl.Columns)
                {
                    if (col.Visible)
                    {
                        vobjDataGridView.dgvControl.CurrentCell = vobjDataGridView.dgvControl.Rows[0].Cells[col.Name];
                        // Records row 0 as current only when a visible column was found, keeping
                        // intCurrentRowIndex in line with the cell that actually became current.
                        intCurrentRowIndex = 0;
                        break;
                    }
                }
            }
            else
            {
                vobjDataGridView.dgvControl.ClearSelection();
            }
        }


        /// <summary>
        /// Add a column containing a View Icon to the Data Grid.
        /// Add the appropriate Event Handlers.
        /// Select the 1st Row.
        /// </summary>
        /// <param name="vobjDataGridView">The Common Control to which to add the Column.</param>
        private void AddViewColumn(clsDataGridView vobjDataGridView)
        {
            // The name check stops a second View column within one binding. The Populate methods
            // clear all columns first, so a repopulated grid gets the column added again.
            if (vobjDataGridView.dgvControl.Columns["colView"] == null)
            {
                // The column's default Image is the plain icon, shown in any row whose cell value
                // has not been set to another image.
                var imgView = new DataGridViewImageColumn
                {
                    Image = Resource1.View_Icon,
                    Name = "colView",
                    HeaderText = "View",
                }; // Button is an image button column.
                vobjDataGridView.dgvControl.Columns.Add(imgView);

                // Row enter and leave handlers are attached only for single-select grids;
                // multi-select grids show selection through the checkbox colouring instead.
                if (vobjDataGridView.dgvControl.MultiSelect == false)
                {
                    vobjDataGridView.dgvControl.RowEnter += dgv_RowEnter;
                    vobjDataGridView.dgvControl.RowLeave += dgv_RowLeave;

                    if (vobjDataGridView.dgvControl.Rows.Count > 0)
                    {
                        vobjDataGridView.dgvControl.Rows[0].Selected = true;
                        // The current cell is put on the View column, which is visible because it
                        // was just added, and row 0 gets the white selected icon.
                        vobjDataGridView.dgvControl.CurrentCell = vobjDataGridView.dgvControl.Rows[0].Cells["colView"];
                        vobjDataGridView.dgvControl.Rows[0].Cells["colView"].Value = Resource1.View_Icon_White;
                        intCurrentRowIndex = 0;
                    }
                }
            }
        }


        /// <summary>
        /// Manage user's entering of a Data Grid View Row.
        /// </summary>
        private void dgv_RowEnter(object sender, DataGridViewCellEventArgs e)
        {
            // Chooses the View icon for the entered row and records it as current. A selected row
            // gets the white icon. An unselected row with warning text gets the soft red icon. Any
            // other row alternates by index: row 0 gives (0+1)%2 = 1 and the plain icon, and row 1
            // gives 2%2 = 0 and the grey icon.
            DataGridView vdgvSender = (DataGridView)sender; // Obtain the sending component (the datagrid).
            if (e.RowIndex > -1)
            {
                if (vdgvSender.MultiSelect == false)
                {
                    // Set before the View column check, so grids without a View column that attach
                    // this handler, such as the activity grid, still track the current row.
                    intCurrentRowIndex = e.RowIndex;
                    if (vdgvSender.Columns["colView"] != null)
                    {
                        if (vdgvSender.Rows[e.RowIndex].Selected)
                        {
                            vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_White;
                        }
                        else
                        {
                            if (vdgvSender.Rows[e.RowIndex].Cells["strWarning"].Value.ToString() != "")
                            {
                                vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            }
                            else
                            {
                                // Odd positions counted from one take the plain icon and even ones
                                // the grey icon, the same parity that SetDefaultStyles uses for
                                // normal and alternating row styles.
                                if ((e.RowIndex + 1) % 2 > 0)
                                {
                                    vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon;
                                }
                                else
                                {
                                    vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_Grey;
                                }
                            }
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Manage user's leaving of a Data Grid View Row.
        /// </summary>
        private void dgv_RowLeave(object sender, DataGridViewCellEventArgs e)
        {
            // Restores the row's resting icon when the user moves off it. This happens only while
            // the grid has focus, so row changes that occur while another control is focused leave
            // the icon unchanged.
            DataGridView vdgvSender = (DataGridView)sender; // Obtain the sending component (the datagrid).
            // Defaults to empty, which means no warning, so grids without a strWarning column fall
            // through to the parity icons.
            var vstrWarning = "";
            if (e.RowIndex > -1)
            {
                if (vdgvSender.Focused)
                {
                    if (vdgvSender.Columns["strWarning"] != null)
                    {
                        vstrWarning = vdgvSender.Rows[e.RowIndex].Cells["strWarning"].Value.ToString();
                    }
                    if (vstrWarning != "")
                    {
                        vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                    }
                    else
                    {
                        // Same parity rule as dgv_RowEnter: for example, leaving row 4 gives
                        // (4+1)%2 = 1 and the plain icon, and leaving row 5 gives the grey icon.
                        if ((e.RowIndex + 1) % 2 > 0)
                        {
                            vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon;
                        }
                        else
                        {
                            vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_Grey;
                        }
                    }
                }
            }

        }


        /// <summary>
        /// Disable Sorting.
        /// </summary>
        private void DisableSorting(clsDataGridView vobjDataGridView)
        {
            // Applies only to columns present at the time of the call, which is why every Populate
            // method calls it after all its columns are added.
            foreach (DataGridViewColumn col in vobjDataGridView.dgvControl.Columns)
            {
                col.SortMode = DataGridViewColumnSortMode.NotSortable;
            }
        }


        #region MULTI-SELECT
        /// <summary>
        /// Add a checkbox to the Datagrid to allow Multi-Select.
        /// </summary>
        private void AddCheckBoxColumn(clsDataGridView vobjDataGridView)
        {
            // Single-select grids never get a checkbox column; their selection is shown through
            // the View icon instead.
            if (vobjDataGridView.dgvControl.MultiSelect)
            {
                if (vobjDataGridView.dgvControl.Columns["colSelect"] == null) // Check that the column doesn't already exist.
                {
                    var chkboxSelect = new DataGridViewCheckBoxColumn
                    {
                        TrueValue = true,
                        FalseValue = false,
                        ValueType = typeof(bool),
                        Name = "colSelect",
                        HeaderText = "All",
                        ReadOnly = false
                    }; // Select is a checkbox column.
                    vobjDataGridView.dgvControl.Columns.Add(chkboxSelect); // Create the column.
                    vobjDataGridView.dgvControl.Columns["colSelect"].ReadOnly = false; // This column must be editable.
                    // Removing each handler before adding it keeps exactly one subscription per
                    // event. The Populate methods clear colSelect on every refresh, so this block
                    // runs again each time, and removing a handler that is not attached has no
                    // effect.
                    vobjDataGridView.dgvControl.CellValueChanged -= dgv_OnCellValueChanged;
                    vobjDataGridView.dgvControl.CellMouseUp -= new DataGridViewCellMouseEventHandler(dgv_CellMouseUp);
                    vobjDataGridView.dgvControl.ColumnHeaderMouseClick -= new DataGridViewCellMouseEventHandler(dgv_ColumnHeaderMouseClick);
                    vobjDataGridView.dgvControl.CellValueChanged += dgv_OnCellValueChanged; // Attach the Event Handlers.
                    vobjDataGridView.dgvControl.CellMouseUp += new DataGridViewCellMouseEventHandler(dgv_CellMouseUp);
                    vobjDataGridView.dgvControl.ColumnHeaderMouseClick += new DataGridViewCellMouseEventHandler(dgv_ColumnHeaderMouseClick);
                }
            }
        }


        /// <summary>
        /// Check the box for the highlighted row.
        /// Alter the formatting of the checked row to add visual cue.
        /// </summary>
        private static void dgv_OnCellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            // Restyles a row whenever its colSelect value is committed, either through
            // dgv_CellMouseUp or by SelectAll and UnselectAll. A checked row turns white on the
            // dark control colour. An unchecked row gets the warning colours if it has warning
            // text, and otherwise goes back to its default alternating style.
            var vdgvSender = (DataGridView)sender; // Obtain the sending component (the datagrid).
            if (e.RowIndex > -1)
            {
                // Value changes in any column other than colSelect are ignored; header-row events
                // are excluded by the RowIndex check above.
                if (vdgvSender.Columns[e.ColumnIndex].Name == "colSelect")
                {
                    // The column's ValueType is bool and its true and false values are booleans,
                    // so a committed value comes back as a bool.
                    bool blnCheckBoxValue = (bool) vdgvSender[e.ColumnIndex, e.RowIndex].Value;
                    Color foreColor = vdgvSender.Rows[e.RowIndex].DefaultCellStyle.ForeColor;
                    Color backColor = vdgvSender.Rows[e.RowIndex].DefaultCellStyle.BackColor;

                    if (blnCheckBoxValue)
                    {
                        vdgvSender.Rows[e.RowIndex].DefaultCellStyle.ForeColor = Color.White;
                        vdgvSender.Rows[e.RowIndex].DefaultCellStyle.BackColor = SystemColors.ControlDark;
                        vdgvSender.Rows[e.RowIndex].DefaultCellStyle.SelectionForeColor = Color.White;
                        if (vdgvSender.Columns["colView"] != null)
                        {
                            vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_White;
                        }
                    }
                    else
                    {
                        // Grids without a strWarning column have no warning state, so unchecking
                        // always restores the default style.
                        if (vdgvSender.Columns["strWarning"] == null)
                        {
                            SetDefaultStyles((DataGridView)sender, e.RowIndex);
                        }
                        else
                        {
                            if (vdgvSender.Rows[e.RowIndex].Cells["strWarning"].Value.ToString() != "")
                            {
                                // An unchecked row that carries warning text keeps a warning
                                // background with the grid's normal text colour, and its View icon
                                // goes soft red to match.
                                vdgvSender.Rows[e.RowIndex].DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                                vdgvSender.Rows[e.RowIndex].DefaultCellStyle.ForeColor = vdgvSender.RowsDefaultCellStyle.ForeColor;
                                vdgvSender.Rows[e.RowIndex].DefaultCellStyle.SelectionForeColor = vdgvSender.RowsDefaultCellStyle.ForeColor;
                                if (vdgvSender.Columns["colView"] != null)
                                {
                                    vdgvSender.Rows[e.RowIndex].Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                                }
                            }
                            else
                            {
                                SetDefaultStyles((DataGridView)sender, e.RowIndex);
                            }
                        }
                    }
                    // Clearing the selection keeps the selection highlight from covering the
                    // colours just applied to the row.
                    vdgvSender.ClearSelection();
                }
            }
        }


        /// <summary>
        /// Reset the Default Styles to the Selected Row.
        /// </summary>
        private static void SetDefaultStyles(DataGridView vdgvSender, int vintIndex)
        {
            // Resets a row's explicit style to the grid-wide style for its parity, replacing the
            // colours set when the row was checked. For example, index 2 gives (2+1)%2 = 1 and
            // takes RowsDefaultCellStyle, while index 3 takes AlternatingRowsDefaultCellStyle.
            // Both branches use the same fixed selection text colour and the plain View icon.
            if ((vintIndex + 1) % 2 > 0)
            {
                vdgvSender.Rows[vintIndex].DefaultCellStyle.ForeColor = vdgvSender.RowsDefaultCellStyle.ForeColor;
                vdgvSender.Rows[vintIndex].DefaultCellStyle.BackColor = vdgvSender.RowsDefaultCellStyle.BackColor;
                vdgvSender.Rows[vintIndex].DefaultCellStyle.SelectionForeColor = ColorTranslator.FromHtml("#646464");
                if (vdgvSender.Columns["colView"] != null)
                {
                    vdgvSender.Rows[vintIndex].Cells["colView"].Value = Resource1.View_Icon;
                }
            }
            else
            {
                vdgvSender.Rows[vintIndex].DefaultCellStyle.ForeColor = vdgvSender.AlternatingRowsDefaultCellStyle.ForeColor;
                vdgvSender.Rows[vintIndex].DefaultCellStyle.BackColor = vdgvSender.AlternatingRowsDefaultCellStyle.BackColor;
                vdgvSender.Rows[vintIndex].DefaultCellStyle.SelectionForeColor = ColorTranslator.FromHtml("#646464");
                if (vdgvSender.Columns["colView"] != null)
                {
                    vdgvSender.Rows[vintIndex].Cells["colView"].Value = Resource1.View_Icon;
                }
            }
        }


        /// <summary>
        /// Manage the click event of the Data Grid View checkboxes.
        /// The cell value cannot be updated until the Edit has been ended.
        /// </summary>
        private static void dgv_CellMouseUp(object sender, DataGridViewCellMouseEventArgs e)
        {
            // A checkbox click leaves the cell in edit mode with its new value uncommitted.
            // EndEdit commits it on mouse up, so CellValueChanged and the row restyle happen at
            // once instead of when the user leaves the cell.
            var vdgvSender = (DataGridView)sender; // Obtain the sending component (the datagrid).
            // Row-header clicks report ColumnIndex -1, and the first test stops them from indexing
            // Columns with -1.
            if (e.ColumnIndex > -1 && vdgvSender.Columns[e.ColumnIndex].Name == "colSelect")
            {
                vdgvSender.EndEdit();
                vdgvSender.ClearSelection();
                vdgvSender.RefreshEdit();
            }
        }


        /// <summary>
        /// Detect a Column Header being clicked.
        /// Select / de-select all appropriately.
        /// </summary>
        private static void dgv_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // A click on the colSelect header cell toggles every row. If at least one row is
            // unchecked, all rows are checked; otherwise all are unchecked. For example, with
            // three rows of which two are checked, one click checks all three and a second click
            // clears all three.
            DataGridView vdgvSender = (DataGridView)sender; // Obtain the sending component (the datagrid).
            if (vdgvSender.MultiSelect)
            {
                if (vdgvSender.Columns["colSelect"] != null)
                {
                    // RowIndex -1 confirms the click was on the header cell itself and not on a
                    // data cell of that column.
                    if (e.ColumnIndex == vdgvSender.Columns["colSelect"].Index && e.RowIndex == -1)
                    {
                        if (IsRowDeselected(vdgvSender))
                        {
                            SelectAll(vdgvSender);
                        }
                        else
                        {
                            UnselectAll(vdgvSender);
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Reville whether at least one row is deselected.
        /// </summary>
        private static bool IsRowDeselected(DataGridView vdgvSender)
        {
            // A row whose colSelect value was never set holds null, and Convert.ToBoolean(null)
            // gives false, so untouched rows count as unchecked. An empty grid returns false,
            // which sends the header click to UnselectAll, and that has no rows to change.
            bool blnOutcome = false;
            foreach (DataGridViewRow dgvRow in vdgvSender.Rows)
            {
                if (Convert.ToBoolean(dgvRow.Cells["colSelect"].Value) == false)
                {
                    blnOutcome = true;
                    break;
                }
            }
            return blnOutcome; 
        }


        /// <summary>
        /// Select All Rows in the DataGridView.
        /// </summary>
        private static void SelectAll(DataGridView vdgvSender)
        {
            foreach (DataGridViewRow dgvRow in vdgvSender.Rows)
            {
                // Each assignment raises CellValueChanged, so every row is restyled one by one as
                // it is checked.
                dgvRow.Cells["colSelect"].Value = true;
            }
        }


        /// <summary>
        /// Unselect All Rows in the DataGridView.
        /// </summary>
        private static void UnselectAll(DataGridView vdgvSender)
        {
            foreach (DataGridViewRow dgvRow in vdgvSender.Rows)
            {
                // Each assignment raises CellValueChanged, which restores each row's default or
                // warning style as it is unchecked.
                dgvRow.Cells["colSelect"].Value = false;
            }
        }
        #endregion


        /// <summary>
        /// Populate the Employee Auto Enrolment Summary Data Grid.
        /// </summary>
        public bool PopulateEmployeeAutoEnrolmentSummaryDataGrid(clsDataGridView vobjDataGridView)
        {
            // Runs two queries with the same filters: one for the current page's rows, and one
            // whose row count drives the total page count. The table is reshaped before binding,
            // and the method reports false if either derived column could not be built. Even then
            // the grid is still bound and shown.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDALPensionFunds = new clsDALPensionFund();
            var rdtAESummary = new dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable();
            var rdtRecordCount = new dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable();

            try
            {
                // These three filter values must be copied before the fetch so the query uses the
                // page and section currently selected in the paging filters.
                objDALPensionFundFilters.intPageNumber  = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                blnOutcome = objPensionFunds.GetEmployeeAutoEnrolmentSummaryRows(ref rdtAESummary, objDALPensionFundFilters);
                // Only the row count of this second result is used; it is passed with rows per
                // page to GetTotalNumberOfPages. If this query reports failure, the page count
                // falls to zero.
                if (objPensionFunds.GetEmployeeAutoEnrolmentSummaryByCompanyRows(ref rdtRecordCount, objDALPensionFundFilters))
                {
                    intTotalNumberOfPages = GetTotalNumberOfPages(rdtRecordCount.Rows.Count, objDALPagingFilters.intRowsPerPage);
                }
                else
                {
                    intTotalNumberOfPages = 0;
                }

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtAESummary.Rows.Count > 0)
                {
                    // When the derived category column is built, the source lngAECategory column
                    // is dropped so only the derived one is bound. On failure the source column
                    // stays and the outcome becomes false.
                    if (CreateAECategoryColumn(rdtAESummary, rdtAESummary.lngAECategoryColumn.ColumnName))
                    {
                        rdtAESummary.Columns.Remove(rdtAESummary.lngAECategoryColumn);
                    }
                    else
                    {
                        blnOutcome = false;
                    }

                    if (CreateLatestAEActivityColumn(rdtAESummary, "Latest Activity"))
                    {
                    }
                    else
                    {
                        blnOutcome = false;
                    }
                    // Columns are removed from the table before binding, so the grid never
                    // generates columns for them.
                    RemoveColumnsFromCompanyAutoEnrolmentStatusDataTable(rdtAESummary);

                    vobjDataGridView.dgvControl.DataSource = rdtAESummary;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // In a single-select grid this adds the View column, attaches the enter and
                    // leave handlers and selects row 0 with the white icon.
                    AddViewColumn(vobjDataGridView);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetEmployeeAutoEnrolmentSummaryColumnHeaders(vobjDataGridView.dgvControl, rdtAESummary);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetEmployeeAutoEnrolmentSummaryDataGridWidth(vobjDataGridView.dgvControl, rdtAESummary);
                    // Applied after binding and before the final sort change because it works on
                    // the grid's bound rows rather than on the table.
                    SetWarningDataGridRowColor(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }
            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Populate the Employee Auto Enrolment Activity Data Grid.
        /// </summary>
        public bool PopulateEmployeeAutoEnrolmentActivityDataGrid(clsDataGridView vobjDataGridView)
        {
            // Fetches one page of activity rows with no separate count query, so
            // intTotalNumberOfPages is left unchanged. The table gets a derived description column
            // and an action column, then loses unwanted columns before binding. The method reports
            // false only when the description column cannot be built; the action column's result
            // is not checked.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDALPensionFunds = new clsDALPensionFund();
            var rdtAeActivity = new dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable();

            try
            {
                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                blnOutcome = objPensionFunds.GetEmployeeAutoEnrolmentActivityRows(ref rdtAeActivity, objDALPensionFundFilters);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtAeActivity.Rows.Count > 0)
                {
                    // A failure here does not stop the grid from being built; it only changes the
                    // returned outcome to false.
                    if (CreateAEActivityColumn(rdtAeActivity, "Activity Description"))
                    {
                    }
                    else
                    {
                        blnOutcome = false;
                    }
                    CreateLetterActionColumn(rdtAeActivity, "Action");
                    RemoveColumnsFromEmployeeAutoEnrolmentActivityDataTable(rdtAeActivity);

                    vobjDataGridView.dgvControl.DataSource = rdtAeActivity;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetEmployeeAutoEnrolmentActivityColumnHeaders(vobjDataGridView.dgvControl, rdtAeActivity);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetEmployeeAutoEnrolmentActivityDataGridWidth(vobjDataGridView.dgvControl, rdtAeActivity);
                    DisableSorting(vobjDataGridView);

                    // The RowEnter handler is attached without a View column, so its only effect
                    // on this grid is to keep intCurrentRowIndex on the row the user enters.
                    vobjDataGridView.dgvControl.RowEnter += dgv_RowEnter;

                    // Called last, after columns are hidden, so the first visible column is worked
                    // out from the final layout.
                    SelectFirstRow(vobjDataGridView);
                }
                
            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Populate the Employee Auto Enrolment Contributions Data Grid.
        /// </summary>
        public bool PopulateEmployeeAutoEnrolmentContributionsDataGrid(clsDataGridView vobjDataGridView)
        {
            // Fetches one page of employee contribution summary rows, drops unwanted columns
            // before binding and shows them read-only and unsorted. This grid gets no View or
            // checkbox column, no width step and no first-row selection.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDALPensionFunds = new clsDALPensionFund();
            var rdtAEContributions = new dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable();

            try
            {
                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                blnOutcome = objPensionFunds.GetEmployeeAutoEnrolmentContributionSummaryRows(ref rdtAEContributions, objDALPensionFundFilters);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtAEContributions.Rows.Count > 0)
                {
                    // Done before binding so the removed columns never become grid columns.
                    RemoveColumnsFromEmployeeAutoEnrolmentContributionsSummaryDataTable(rdtAEContributions);

                    vobjDataGridView.dgvControl.DataSource = rdtAEContributions;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetEmployeeAutoEnrolmentContributionSummaryColumnHeaders(vobjDataGridView.dgvControl, rdtAEContributions);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }

            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Populate the Company Auto Enrolment Contributions Data Grid.
        /// </summary>
        public bool PopulateCompanyAutoEnrolmentContributionsDataGrid(clsDataGridView vobjDataGridView)
        {
            // Same layout steps as the employee contributions grid, but the rows come from a
            // pay-period fetch for the company. They are loaded into the same contribution summary
            // table type, and a company-specific set of columns is removed.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDALPensionFunds = new clsDALPensionFund();
            var rdtAEContributions = new dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable();

            try
            {
                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                // The fetch outcome becomes the return value unless an exception is thrown; no
                // page count is worked out for this grid.
                blnOutcome = objPensionFunds.GetCompanyAutoEnrolmentContributionsByPayPeriod(ref rdtAEContributions, objDALPensionFundFilters);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtAEContributions.Rows.Count > 0)
                {
                    RemoveColumnsFromCompanyAutoEnrolmentContributionsSummaryDataTable(rdtAEContributions);

                    vobjDataGridView.dgvControl.DataSource = rdtAEContributions;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentContributionSummaryColumnHeaders(vobjDataGridView.dgvControl, rdtAEContributions);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                }

            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Populate the Company Auto Enrolment Activity Data Grid.
        /// </summary>
        public bool PopulateCompanyAutoEnrolmentActivityDataGrid(clsDataGridView vobjDataGridView)
        {
            // Builds the company activity grid from a pay-period fetch, with the same description
            // and action columns as the employee activity grid. It adds the multi-select checkbox
            // column instead of a RowEnter handler, and it selects no row.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDALPensionFunds = new clsDALPensionFund();
            var rdtAEActivity = new dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable();

            try
            {
                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                blnOutcome = objPensionFunds.GetCompanyAutoEnrolmentActivityByPayPeriod(ref rdtAEActivity, objDALPensionFundFilters);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                if (rdtAEActivity.Rows.Count > 0)
                {
                    // As in the employee activity grid, a failure here only sets the outcome to
                    // false and the grid is still bound.
                    if (CreateAEActivityColumn(rdtAEActivity, "Activity Description"))
                    {
                    }
                    else
                    {
                        blnOutcome = false;
                    }
                    CreateLetterActionColumn(rdtAEActivity, "Action");
                    RemoveColumnsFromCompanyAutoEnrolmentActivityDataTable(rdtAEActivity);

                    vobjDataGridView.dgvControl.DataSource = rdtAEActivity;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    // Added after binding so the checkbox column follows the generated columns,
                    // and only when the grid is in MultiSelect mode.
                    AddCheckBoxColumn(vobjDataGridView);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentActivityColumnHeaders(vobjDataGridView.dgvControl, rdtAEActivity);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentActivityDataGridWidth(vobjDataGridView.dgvControl, rdtAEActivity);
                    DisableSorting(vobjDataGridView);
                }

            }
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }


        /// <summary>
        /// Populate the Company Auto Enrolment Post Staging Status Data Grid.
        /// </summary>
        public bool PopulateCompanyAutoEnrolmentStatusPostStagingDataGrid(clsDataGridView vobjDataGridView, ref dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable rdtAEPostStaging)
        {
            // Fills the caller's by-ref table with the post staging summary for the filtered
            // section and page. It adds derived date columns to the table before binding, then
            // adds the View column and warning row colours, and selects the first row when the
            // grid is single-select.
            var blnOutcome = true;
            var objPensionFunds = new clsPensionFund();
            var objDalPensionFunds = new clsDALPensionFund();

            try
            {

                objDALPensionFundFilters.intPageNumber = objDALPagingFilters.intPageNumber;
                objDALPensionFundFilters.intRowsPerPage = objDALPagingFilters.intRowsPerPage;
                objDALPensionFundFilters.intFKSection = objDALPagingFilters.intFKSection;

                // This fetch takes the filters first and the table second, unlike the other
                // pension fund fetches in this file.
                blnOutcome = objPensionFunds.GetAEPensionSummaryBySection(objDALPensionFundFilters, ref rdtAEPostStaging);

                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();
                if (rdtAEPostStaging.Rows.Count > 0)
                {
                    // Runs while the grid is unbound and empty, and only when it is in MultiSelect
                    // mode.
                    AddCheckBoxColumn(vobjDataGridView);
                    // The last-synced, three-year anniversary and re-enrolment columns are built
                    // on the table before binding, so the grid generates columns for them along
                    // with the fetched ones.
                    CreateLastSyncedColumn(rdtAEPostStaging);
                    Create3YearAnniversaryDateColumn(rdtAEPostStaging);
                    CreateReenrolmentDateColumn(rdtAEPostStaging);

                    vobjDataGridView.dgvControl.DataSource = rdtAEPostStaging;

                    HideKeyColumns(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentSummaryPostStagingHeaders(vobjDataGridView.dgvControl, rdtAEPostStaging);
                    HideAdditionalColumns(vobjDataGridView.dgvControl);
                    // Added after the extra columns are hidden. In a single-select grid this
                    // selects row 0 and puts the current cell on the View column; SelectFirstRow
                    // below can then move the current cell to the first visible column.
                    AddViewColumn(vobjDataGridView);
                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    SetCompanyAutoEnrolmentPostStagingDataGridWidth(vobjDataGridView.dgvControl, rdtAEPostStaging);
                    // Warning row colours are applied after the View column exists, because they
                    // work on the bound rows and not on the table.
                    SetCompanyAutoEnrolmentStatusPostStagingWarningDataGridRowColor(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);

                    // For a single-select grid this moves the current cell to the first visible
                    // column of row 0. For a multi-select grid it clears the selection instead.
                    SelectFirstRow(vobjDataGridView);
                }
            }
            
            catch (SqlException rsqlException)
            {
                blnOutcome = false;
                throw rsqlException;
            }
            catch (Exception rException)
            {
                blnOutcome = false;
                throw rException;
            }
            return blnOutcome;
        }
    }
}
