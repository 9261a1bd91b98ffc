/*
 * Sizes, orders and colours the columns and rows of several DataGridView screens, and filters the
 * tables bound to them. The Set...Width methods give each named column a width as a percentage of
 * the grid's current width, passed through intConvertColumnWidthFromPercentToPixels, and fix some
 * DisplayIndex values. They index columns by name, so those columns must already exist, which
 * means the grid must be bound first. The row colour methods walk every row, tint warning rows
 * pink, swap the view icon and put warning text into cell tooltips. The Filter methods build a
 * DataView RowFilter string from a filter object, copy the matching rows into a new typed table,
 * bind it to the grid and return it by ref, and they return false when set filters match nothing.
 */
using System;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;
using GalneRen.Invoicing;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using BRASAVEL;
using System.Linq.Expressions;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        /// <summary>
        /// Name, amount and the Rate column share the full width as 50, 25 and 25 percent, 100 in
        /// total. Rate is looked up by its literal name rather than through the typed table.
        /// </summary>
        private void SetCompanyRegularChargesDataGridWidth(DataGridView dgvControl, dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable dtCompanyRegularCharge)
        {
            dgvControl.Columns[dtCompanyRegularCharge.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(50, dgvControl.Width);
            dgvControl.Columns[dtCompanyRegularCharge.dblAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns["Rate"].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);

            // Setting DisplayIndex moves a column and shifts the others, so these three
            // assignments run in this order to end with name before Rate before amount.
            dgvControl.Columns[dtCompanyRegularCharge.strNameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Rate"].DisplayIndex = 2;
            dgvControl.Columns[dtCompanyRegularCharge.dblAmountColumn.ColumnName].DisplayIndex = 3;
        }

        /// <summary>
        /// Widths total 97 percent: checkbox 5, company 35, last invoice 20, predicted next 20,
        /// status 17. Only the first three are positioned; the two literal-named columns keep
        /// whatever display position they already have.
        /// </summary>
        private void SetCompanyInvoiceStatusDataGridWidth(DataGridView dgvControl, dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable dtCompanyInvoiceStatus)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtCompanyInvoiceStatus.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(35, dgvControl.Width);
            dgvControl.Columns[dtCompanyInvoiceStatus.strLastInvoiceDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns["Predicted Next Invoice Due"].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns["Next Invoice Status"].Width = intConvertColumnWidthFromPercentToPixels(17, dgvControl.Width);

            dgvControl.Columns["colSelect"].DisplayIndex = 1;
            dgvControl.Columns[dtCompanyInvoiceStatus.strCompanyNameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtCompanyInvoiceStatus.strLastInvoiceDateColumn.ColumnName].DisplayIndex = 3;
        }

        /// <summary>
        /// colSelect is touched only when MultiSelect is on, so a single-select grid need not have
        /// that column. The percentages total 87, or 91 with the checkbox column.
        /// </summary>
        private void SetInvoiceDashboardDataGridWidth(DataGridView dgvControl, dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvoiceDashboard)
        {
            if (dgvControl.MultiSelect)
            {
                dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            }                
            dgvControl.Columns[dtInvoiceDashboard.strClientNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(8, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strInvoiceNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strInvoiceDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strTotalGrossColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strDiscountAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(9, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strGrossLessDiscountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strVATColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strTotalNetColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);

            // Index 0 puts the checkbox column first, and the other columns keep their relative
            // order.
            if (dgvControl.MultiSelect)
            {
                dgvControl.Columns["colSelect"].DisplayIndex = 0;
            }
        }

        /// <summary>
        /// Five columns are sized using 53 percent of the width, and any other columns keep their
        /// current width. colSelect is required here whatever MultiSelect says.
        /// </summary>
        private void SetInvoiceDistributionDataGridWidth(DataGridView dgvControl,dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strAccountingReferenceColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(18, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strInvoiceColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(13, dgvControl.Width);
            dgvControl.Columns["VAT (%)"].Width = intConvertColumnWidthFromPercentToPixels(8, dgvControl.Width);

            dgvControl.Columns["colSelect"].DisplayIndex = 0;
        }

        /// <summary>
        /// Only the name column is sized, at 45 percent, and the rest keep their widths.
        /// </summary>
        private void SetInvoiceItemsDataGridWidth(DataGridView dgvControl, dstInvoiceItem.tblInvoiceItemDataTable dtInvoice)
        {
            dgvControl.Columns[dtInvoice.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(45, dgvControl.Width);
        }

        /// <summary>
        /// Most column names of the error grid are read from clsBLLMessage property expressions
        /// rather than typed as strings, so a renamed property still finds its column. Link is the
        /// one column addressed by a literal name.
        /// </summary>
        private void SetBLLErrorDataGridWidth(DataGridView dgvControl)
        {
            string strMessageDescription = "";
            string strMessageType = "";
            string strMessageTitle = "";
            string strMessageLocation = "";
            string strLink = "";
            GalneRen.Generic.clsString objString = new GalneRen.Generic.clsString();
            // The lambda names the property, and the second type argument is that property's type,
            // so MessageType passes its enum type.
            strMessageDescription = objString.GetPropertyNameFromObject<BRASAVEL.clsBLLMessage, string>(c => c.MessageDescription);
            strMessageType = objString.GetPropertyNameFromObject<BRASAVEL.clsBLLMessage, BRASAVEL.clsEnum.enmMessageType>(c => c.MessageType);
            strMessageTitle = objString.GetPropertyNameFromObject<BRASAVEL.clsBLLMessage, string>(c => c.MessageTitle);
            strMessageLocation = objString.GetPropertyNameFromObject<BRASAVEL.clsBLLMessage, string>(c => c.MessageLocation);
            strLink = "Link";

            // Widths total 100 percent: description 30, type 10, title 20, location 20, link 20.
            dgvControl.Columns[strMessageDescription].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[strMessageType].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[strMessageTitle].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[strMessageLocation].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[strLink].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);

            // The final order, from index 0, is type, title, description, location, link.
            dgvControl.Columns[strMessageType].DisplayIndex = 0;
            dgvControl.Columns[strMessageTitle].DisplayIndex = 1;
            dgvControl.Columns[strMessageDescription].DisplayIndex = 2;
            dgvControl.Columns[strMessageLocation].DisplayIndex = 3;
            dgvControl.Columns[strLink].DisplayIndex = 4;
        }

        /// <summary>
        /// The checkbox column is moved first before widths are set. The two sized data columns
        /// take 42 percent, and any other columns keep their widths.
        /// </summary>
        private void SetCompaniesWithoutPasswordDataGridWidth(DataGridView dgvControl, dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable dtCompaniesWithoutPassword)
        {
            dgvControl.Columns["colSelect"].DisplayIndex = 0;
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtCompaniesWithoutPassword.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtCompaniesWithoutPassword.strSectionColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
        }

        /// <summary>
        /// Same layout as the company version, with column names read from the employee table.
        /// </summary>
        private void SetEmployeesWithoutPasswordDataGridWidth(DataGridView dgvControl, dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable dtEmployeesWithoutPassword)
        {
            dgvControl.Columns["colSelect"].DisplayIndex = 0;
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtEmployeesWithoutPassword.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtEmployeesWithoutPassword.strSectionColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
        }

        /// <summary>
        /// Marks post-staging auto-enrolment rows that need action. The empty typed table is
        /// created only to read column names. For each row it builds a tooltip, tints the row pink
        /// and shows the red view icon when any check fires, and writes the tooltip to every cell.
        /// </summary>
        private void SetCompanyAutoEnrolmentStatusPostStagingWarningDataGridRowColor(DataGridView dgvControl)
        {
            dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtAEPostStagingSummary = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();
            foreach (DataGridViewRow dataRow in dgvControl.Rows)
            {
                // A new builder for each row keeps one row's warnings out of the next.
                StringBuilder strbToolTipContent = new StringBuilder("Warnings:" + Environment.NewLine);
               
                // A row is flagged when submissions or letters are pending, when the last sync is
                // older than seven days but later than the default date value, or when the warning
                // text is not empty. Example: a sync ten days ago is before now minus seven days,
                // so the row is flagged, but a sync holding the default value counts as never
                // synced and does not flag it.
                if (Convert.ToInt32(dataRow.Cells[dtAEPostStagingSummary.lngSubmissionsCountColumn.ColumnName].Value) > 0
                    || Convert.ToInt32(dataRow.Cells[dtAEPostStagingSummary.lngCommsCountColumn.ColumnName].Value) > 0
                    || (Convert.ToDateTime(dataRow.Cells[dtAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) < DateTime.Now.AddDays(-7)
                    && Convert.ToDateTime(dataRow.Cells[dtAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    || dataRow.Cells[dtAEPostStagingSummary.strWarningColumn.ColumnName].Value.ToString().Length > 0
                    )
                {
                    // Pink #FDD1D1 with the soft red icon is the warning look used by the row
                    // colour methods here. colView must exist on this grid.
                    dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                    dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                    // Only this exact warning text adds a line. A row flagged by some other
                    // warning text turns pink but gets no line for that text.
                    if (dataRow.Cells[dtAEPostStagingSummary.strWarningColumn.ColumnName].Value.ToString() == "Default AE scheme is required")
                    {
                        strbToolTipContent.Append("Default AE Pension Scheme is requried." + Environment.NewLine);
                    }
                    if (Convert.ToInt32(dataRow.Cells[dtAEPostStagingSummary.lngSubmissionsCountColumn.ColumnName].Value) > 0)
                    {
                        strbToolTipContent.Append("Pension provider submissions are due." + Environment.NewLine);
                    }
                    if (Convert.ToInt32(dataRow.Cells[dtAEPostStagingSummary.lngCommsCountColumn.ColumnName].Value) > 0)
                    {
                        strbToolTipContent.Append("Letters need to be sent to employees." + Environment.NewLine);
                    }
                    // Repeats the seven-day test from the entry condition so the tooltip names
                    // each cause separately.
                    if(Convert.ToDateTime(dataRow.Cells[dtAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) < DateTime.Now.AddDays(-7)
                       && Convert.ToDateTime(dataRow.Cells[dtAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        strbToolTipContent.Append("Need to check for updates from pension provider." + Environment.NewLine);
                    }
                }

                // The anniversary checks run for every row, flagged or not, and can turn a row
                // pink on their own.
                if (!string.IsNullOrEmpty(dataRow.Cells["3 Year Anniversary"].Value.ToString()))
                {
                    //compare anniversary to re-enrolment date
                    DateTime dtmThreeYearAnniversary = Convert.ToDateTime(dataRow.Cells["3 Year Anniversary"].Value);
                    // The warning window opens three months before the anniversary. Example: for
                    // an anniversary at the end of month six, the row is checked from the end of
                    // month three onward. Today's date is taken without its time part.
                    if (DateTime.Now.Date >= dtmThreeYearAnniversary.AddMonths(-3))
                    {
                        // An empty re-enrolment date inside that window is itself the warning.
                        if (string.IsNullOrEmpty(dataRow.Cells["Re-enrolment Date"].Value.ToString()))
                        {
                            dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                            dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            strbToolTipContent.Append("Re-enrolment date is now required." + Environment.NewLine);
                        }
                        else
                        {
                            // With a date set, the row is flagged only once that date has passed
                            // and the re-declaration flag is still false.
                            DateTime dtmReEnrolmentDate = Convert.ToDateTime(dataRow.Cells["Re-enrolment Date"].Value);
                            bool blnAEDecOfComp = Convert.ToBoolean(dataRow.Cells[dtAEPostStagingSummary.blnAERedeclarationOfComplianceSubmittedColumn.ColumnName].Value);
                            if (dtmReEnrolmentDate < DateTime.Now && blnAEDecOfComp == false)
                            {
                                dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                                dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                                strbToolTipContent.Append("Re-declaration of compliance should be submitted." + Environment.NewLine);
                            }
                        }
                    }
                }

                // Every cell gets the same text, so hovering anywhere on the row shows it. A row
                // with no warnings gets only the header line.
                foreach (DataGridViewCell cell in dataRow.Cells)
                {
                    cell.ToolTipText = strbToolTipContent.ToString();
                }
            }
        }

        /// <summary>
        /// Set's the row color based on warning text.
        /// </summary>
        /// <param name="dgvControl">Datagridview control</param>
        /// <param name="blnSetSuccessColor">Set color for successful items in green</param>
        private void SetWarningDataGridRowColor(DataGridView dgvControl, bool blnSetSuccessColor)
        {
           
            foreach (DataGridViewRow dataRow in dgvControl.Rows)
            {
                // Complete rows turn green only when blnSetSuccessColor is true, and then their
                // warning text is not checked at all. With the flag false, complete rows go
                // through the warning check like every other row.
                if (dataRow.Cells["Progress"].Value.ToString() == "Complete" && blnSetSuccessColor == true)
                {
                    dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#dff0d8");
                }
                else
                {
                    // The warning column is optional here, and without it non-green rows are left
                    // unchanged. colView is optional too and is checked before use.
                    if (dgvControl.Columns["strWarning"] != null)
                    {
                        if (dataRow.Cells["strWarning"].Value.ToString() != "")
                        {
                            dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                            if (dgvControl.Columns["colView"] != null)
                            {
                                dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            }

                            // Rows without warning text keep their colour and tooltips, because
                            // this method only writes to warning rows.
                            StringBuilder strbToolTipContent = new StringBuilder("Warning:" + Environment.NewLine);
                            strbToolTipContent.Append(dataRow.Cells["strWarning"].Value.ToString());

                            foreach (DataGridViewCell cell in dataRow.Cells)
                            {
                                cell.ToolTipText = strbToolTipContent.ToString();
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Variant for grids where a ticked checkbox changes how a warning row looks. Rows in a
        /// grid without a strWarning column, or with empty warning text, are left as they are.
        /// </summary>
        private void SetWarningDataGridRowColor(DataGridView dgvControl)
        {
            foreach (DataGridViewRow dataRow in dgvControl.Rows)
            {
                if (dgvControl.Columns["strWarning"] != null)
                {
                    if (dataRow.Cells["strWarning"].Value.ToString() != "")
                    {
                        StringBuilder strbToolTipContent = new StringBuilder("Warning:" + Environment.NewLine);
                        strbToolTipContent.Append(dataRow.Cells["strWarning"].Value.ToString());
   
                        // In multi-select mode both colSelect and colView must exist on the grid.
                        if (dgvControl.MultiSelect)
                        {
                            DataGridViewCheckBoxCell checkBoxSelectCell = (DataGridViewCheckBoxCell)dataRow.Cells["colSelect"];
                            // Cells are compared by value against FalseValue. The row is treated
                            // as unticked only when that comparison or the null test holds.
                            if (object.Equals(checkBoxSelectCell.Value, checkBoxSelectCell.FalseValue) || checkBoxSelectCell.Value == null)
                            {
                                dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                                dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                                foreach (DataGridViewCell cell in dataRow.Cells)
                                {
                                    cell.ToolTipText = strbToolTipContent.ToString();
                                }
                            }
                            else
                            {
                                // Ticked warning rows are shown grey with white text and the
                                // normal icon, and no tooltip is written for them.
                                dataRow.DefaultCellStyle.ForeColor = Color.White;
                                dataRow.DefaultCellStyle.BackColor = SystemColors.ControlDark;
                                dataRow.Cells["colView"].Value = Resource1.View_Icon;
                            }
                        }
                        else
                        {
                            // Without multi-select, every warning row gets the pink colour, the
                            // red icon and its warning as tooltip.
                            dataRow.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                            dataRow.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            foreach (DataGridViewCell cell in dataRow.Cells)
                            {
                                cell.ToolTipText = strbToolTipContent.ToString();
                            }
                        }

                    }
                }
            }
        }

        /// <summary>
        /// Filters the datasource for the datagridview in accordance user-selected filters
        /// </summary>
        /// <param name="vobjDataGridView">DataGridView object</param>
        /// <param name="vobjInvoiceFilters">InvoiceFilter object</param>
        /// <param name="vdtInvoiceDashboard">Dashboard Data table</param>
        /// <param name="rdtFilteredInvoiceDashboard">Filtered Dashboard Data table</param>
        /// <param name="rdtKPIInvoiceDashboard">Dashboard KPI Data table</param>
        public bool FilterInvoiceDashboard(clsDataGridView vobjDataGridView, clsDALInvoiceFilters vobjInvoiceFilters, dstxInvoiceDashboard.vwInvoiceDashboardDataTable vdtInvoiceDashboard, ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtFilteredInvoiceDashboard, ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtKPIInvoiceDashboard)
        {
            // The result is true unless set filters match no rows. blnAndRequired becomes true
            // once the first condition is added, so at the end it also tells whether any filter
            // was applied.
            bool blnReturn = true;
            bool blnAndRequired = false;
            //used to keep track of AND inclusion
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvoiceDashboard = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtKPIInvoiceDashboard = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();
            // The row filter is set on the source table's DefaultView, so it stays on that view
            // after the method returns.
            DataView dataView = vdtInvoiceDashboard.DefaultView;
            string strRowFilter = "";
            // 23:59:59 is added to the To date so that the To date covers the whole of that day.
            TimeSpan tsTime = new TimeSpan(23, 59, 59);//Time would be needed to filter out results
            try
            {
                // Each condition is added only when its filter field holds a value: ids above
                // zero, non-empty strings, dates later than the default date value, or a non-zero
                // total. The flag is passed to CheckAndAddAndStatementToRowFilter so it knows
                // whether an earlier condition exists.
                if (vobjInvoiceFilters.intFKSection > 0)
                {
                    // The first condition assigns the string rather than appending, since nothing
                    // can come before it.
                    strRowFilter = dtInvoiceDashboard.lngFKSectionColumn.ColumnName + " = " + vobjInvoiceFilters.intFKSection;
                    blnAndRequired = true; 
                }
                if (vobjInvoiceFilters.intFKCompany > 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.lngPKCompanyColumn.ColumnName + " = " + vobjInvoiceFilters.intFKCompany;
                    blnAndRequired = true;
                }
                if (vobjInvoiceFilters.strCompanyReference != "" && vobjInvoiceFilters.strCompanyReference != null)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    // Single quotes are doubled for the DataView string literal, so a reference
                    // AB'1 becomes 'AB''1'. The match is exact, not a pattern.
                    strRowFilter += dtInvoiceDashboard.strClientNumberColumn.ColumnName + " = '" + vobjInvoiceFilters.strCompanyReference.Replace("'", "''") + "'";
                    blnAndRequired = true;
                }
                if (vobjInvoiceFilters.dtmInvoiceDateFrom > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    // The date is embedded in quotes in its default string form, for the DataView
                    // to compare against the date column.
                    strRowFilter += dtInvoiceDashboard.dtmInvoiceDateColumn.ColumnName + " >= '" + vobjInvoiceFilters.dtmInvoiceDateFrom + "'";
                    blnAndRequired = true;
                }
                if (vobjInvoiceFilters.dtmInvoiceDateTo > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    //Add timespan to dates
                    DateTime dtmTreatedDate = vobjInvoiceFilters.dtmInvoiceDateTo.Date + tsTime;
                    // Example: a To date of 10:30 on some day becomes 23:59:59 that day, so
                    // invoices from later that day still match.
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.dtmInvoiceDateColumn.ColumnName + " <= '" + dtmTreatedDate + "'";
                    blnAndRequired = true;
                }
                if (vobjInvoiceFilters.strInvoiceNumber != "" && vobjInvoiceFilters.strInvoiceNumber != null)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    // LIKE with % on both sides matches the text anywhere in the invoice number,
                    // with quotes doubled as above.
                    strRowFilter += dtInvoiceDashboard.strInvoiceNumberColumn.ColumnName + " LIKE '%" + vobjInvoiceFilters.strInvoiceNumber.Replace("'", "''") + "%'";
                    blnAndRequired = true;
                }
                if (vobjInvoiceFilters.intInvoiceTotal != 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    // Equality against the net total: a filter of 120 matches a total net of
                    // exactly 120 but not 120.5.
                    strRowFilter += dtInvoiceDashboard.dblTotalNetColumn.ColumnName + " = " + vobjInvoiceFilters.intInvoiceTotal;
                    blnAndRequired = true;
                }
                
                // Order matters here. This filter holds every condition except status and payment
                // due, and the KPI table is copied from it before those are added, so the KPI
                // figures cover all statuses within the other filters.
                dataView.RowFilter = strRowFilter;

                // ToTable copies the visible rows, and merging them into a fresh typed table
                // yields a vwInvoiceDashboardDataTable to hand back. The KPI table is returned
                // even when the final filter finds nothing.
                dtKPIInvoiceDashboard.Merge(dataView.ToTable());
                rdtKPIInvoiceDashboard = dtKPIInvoiceDashboard;                
                
                // None means no status filter. Otherwise the enum's integer value is compared with
                // lngenmStatus.
                if (vobjInvoiceFilters.intenmStatus != GalneRen.Invoicing.Enums.InvoiceStatus.None)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.lngenmStatusColumn.ColumnName + " = " + (int)vobjInvoiceFilters.intenmStatus;
                    blnAndRequired = true;
                }

                // Selects unpaid overdue invoices: due date before the given value and status not
                // Paid, Credited or Cancelled. blnAndRequired is already true after the first of
                // these, so the three status exclusions are joined as well.
                if (vobjInvoiceFilters.dtmPaymentDue > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.dtmPaymentDueDateColumn.ColumnName + " < '" + vobjInvoiceFilters.dtmPaymentDue + "'";
                    blnAndRequired = true;

                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.lngenmStatusColumn.ColumnName + " <> " + (int)GalneRen.Invoicing.Enums.InvoiceStatus.Paid;

                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.lngenmStatusColumn.ColumnName + " <> " + (int)GalneRen.Invoicing.Enums.InvoiceStatus.Credited;

                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtInvoiceDashboard.lngenmStatusColumn.ColumnName + " <> " + (int)GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled;
                }

                // Reapplying replaces the earlier filter with the full one.
                dataView.RowFilter = strRowFilter;

                // The final rows are copied into their own table, separate from the KPI copy.
                dtInvoiceDashboard.Merge(dataView.ToTable());

                //Bind filtered datatable to datagridview
                if (dtInvoiceDashboard.Rows.Count > 0)
                {
                    // With rows present, the grid shows the filtered copy and the caller receives
                    // it.
                    vobjDataGridView.dgvControl.DataSource = dtInvoiceDashboard;
                    rdtFilteredInvoiceDashboard = dtInvoiceDashboard;
                }
                else
                {
                    // An empty result with no conditions means the source itself is empty, so the
                    // empty table is still bound. An empty result from set filters leaves the grid
                    // and the ref table unchanged and returns false for the caller to handle.
                    if (blnAndRequired == false)
                    {
                        vobjDataGridView.dgvControl.DataSource = dtInvoiceDashboard;
                        rdtFilteredInvoiceDashboard = dtInvoiceDashboard;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }

                // Clearing after the bind leaves no row selected once the filter is applied.
                vobjDataGridView.dgvControl.ClearSelection();
            }
            catch (Exception ex)
            {
                // Failures are passed on to the caller.
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same pattern as the invoice filter, with only section and company conditions. Column
        /// headers are set only when something was bound.
        /// </summary>
        public bool FilterPensionProviderAPISubmissions(clsDataGridView vobjDataGridView, clsDALCompanyFilters vobjCompanyFilters, dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable vdtPensionProviderAPISubmission, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmissionFiltered)
        {
            bool blnReturn = true;
            bool blnAndRequired = false;
            //used to keep track of AND inclusion
            dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable dtPensionProviderAPISubmission = new dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable();
            DataView dataView = vdtPensionProviderAPISubmission.DefaultView;
            string strRowFilter = "";
            try
            {
                if (vobjCompanyFilters.intFKSection > 0)
                {
                    // The section column name is read from the incoming ref table, so that table
                    // must not be null when a section filter is given.
                    strRowFilter = rdtPensionProviderAPISubmissionFiltered.lngPKSectionColumn.ColumnName + " = " + vobjCompanyFilters.intFKSection;
                    blnAndRequired = true;
                }

                if (vobjCompanyFilters.intPKCompany > 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtPensionProviderAPISubmission.lngPKCompanyColumn.ColumnName + " = " + vobjCompanyFilters.intPKCompany;
                    blnAndRequired = true;
                }

                dataView.RowFilter = strRowFilter;

                dtPensionProviderAPISubmission.Merge(dataView.ToTable());
                //Bind filtered datatable to datagridview
                if (dtPensionProviderAPISubmission.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtPensionProviderAPISubmission;
                    rdtPensionProviderAPISubmissionFiltered = dtPensionProviderAPISubmission;
                }
                else
                {
                    if (blnAndRequired == false)
                    {
                        // Reached only when no condition was set and the copy is empty, which
                        // means the source has no rows. The source table itself is then bound and
                        // returned.
                        vobjDataGridView.dgvControl.DataSource = vdtPensionProviderAPISubmission;
                        rdtPensionProviderAPISubmissionFiltered = vdtPensionProviderAPISubmission;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                if (blnReturn == true)
                {
                    // Headers are applied to the table just bound, so they are set only after a
                    // successful bind.
                    SetPensionProviderAPISubmissionColumnHeaders(vobjDataGridView.dgvControl, rdtPensionProviderAPISubmissionFiltered);
                }

                vobjDataGridView.dgvControl.ClearSelection();

            }
            catch (Exception dataEx)
            {
                DataRow[] tblInvoiceErrors = dtPensionProviderAPISubmission.GetErrors();
                throw dataEx;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same pattern for companies without a password. In the empty case with no filters, the
        /// grid is bound to the source's DefaultView while the ref parameter gets the source table.
        /// </summary>
        public bool FilterCompaniesWithoutPassword(clsDataGridView vobjDataGridView, clsDALCompanyFilters vobjCompanyFilters, dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable vdtCompaniesWithoutPassword, ref dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable rdtCompaniesWithoutPassword)
        {
            bool blnReturn = true;
            bool blnAndRequired = false;
            //used to keep track of AND inclusion
            dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable dtCompaniesWithoutPassword = new dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable();
            DataView dataView = vdtCompaniesWithoutPassword.DefaultView;
            string strRowFilter = "";
            try
            {
                if (vobjCompanyFilters.intFKSection > 0)
                {
                    // As in the pension filter, the section column name comes from the incoming
                    // ref table, which must be non-null here.
                    strRowFilter = rdtCompaniesWithoutPassword.lngPKSectionColumn.ColumnName + " = " + vobjCompanyFilters.intFKSection;
                    blnAndRequired = true;
                }

                if (vobjCompanyFilters.intPKCompany > 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strRowFilter, blnAndRequired);
                    strRowFilter += dtCompaniesWithoutPassword.lngPKCompanyColumn.ColumnName + " = " + vobjCompanyFilters.intPKCompany;
                    blnAndRequired = true;
                }

                dataView.RowFilter = strRowFilter;

                dtCompaniesWithoutPassword.Merge(dataView.ToTable());
                //Bind filtered datatable to datagridview
                if (dtCompaniesWithoutPassword.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtCompaniesWithoutPassword;
                    rdtCompaniesWithoutPassword = dtCompaniesWithoutPassword;
                }
                else
                {
                    if (blnAndRequired == false)
                    {
                        vobjDataGridView.dgvControl.DataSource = dataView;
                        rdtCompaniesWithoutPassword = vdtCompaniesWithoutPassword;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                if (blnReturn == true)
                {
                    // Headers follow a successful bind, as in the pension filter.
                    SetCompaniesWithoutPasswordsColumnHeaders(vobjDataGridView.dgvControl, rdtCompaniesWithoutPassword);
                }

                vobjDataGridView.dgvControl.ClearSelection();

            }
            catch (Exception dataEx)
            {
                DataRow[] tblInvoiceErrors = dtCompaniesWithoutPassword.GetErrors();
                throw dataEx;
            }

            return blnReturn;
        }
    }
}
