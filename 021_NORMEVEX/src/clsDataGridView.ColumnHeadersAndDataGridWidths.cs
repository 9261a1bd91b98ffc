/*
 * Sets up how typed DataTables are shown in Windows Forms DataGridViews: header text, which
 * columns are hidden, read-only state, display order and column widths. The header setters find
 * each bound column through the typed table's ColumnName property. A few added columns are found
 * by literal names such as "colSelect", "colView" or "Progress". The hiding helpers test
 * HeaderText prefixes, so they only catch columns whose header still holds the raw data-column
 * name, which ties their effect to whether the header setters ran first. Width methods pass a
 * percentage and the grid's current Width to intConvertColumnWidthFromPercentToPixels, so each
 * width depends on the grid's size at the moment of the call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        #region Private Methods - Column Headers

        /// <summary>
        /// Prepares the pension submission grid. It adds a "View File" link column, hides the
        /// status, destination, submission-type and XML path columns, and gives five columns
        /// readable headers. The method returns true on every path, including when the grid has no
        /// columns and nothing is changed.
        /// </summary>
        private bool SetPensionProviderAPISubmissionColumnHeaders(DataGridView vdgvControl, dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable dtPensionProviderAPISubmission)
        {
            bool blnFormLoad = true;

            //get our local enum conversion helpers for pensions and payroll
            GalneRen.Pensions.EnumConversion.clsEnumConversion clsETGlobal = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Payroll.EnumConversion.clsEnumConversion clsETPayroll = new GalneRen.Payroll.EnumConversion.clsEnumConversion();

            // A new link column is built on every call, but it only reaches the grid when the grid
            // has no "View File" column yet; otherwise this instance is never used.
            DataGridViewLinkColumn DataGridViewLinkColumn = new DataGridViewLinkColumn();

            // A grid with zero columns has not been bound yet, so every step is skipped. Without
            // this guard, the name lookups below would return null and the property sets would
            // throw.
            if (vdgvControl.Columns.Count > 0)
            {
                // The string indexer of the column collection returns null for an unknown name.
                // This check therefore stops repeated calls from appending a second "View File"
                // column.
                if (vdgvControl.Columns["View File"] == null)
                {
                    DataGridViewLinkColumn.HeaderText = "View File";
                    DataGridViewLinkColumn.Name = "View File";
                    // With UseColumnTextForLinkValue on, every cell in the column shows the
                    // column's Text, "View XML", rather than a value taken from the row.
                    DataGridViewLinkColumn.UseColumnTextForLinkValue = true;
                    DataGridViewLinkColumn.Text = "View XML";

                    // Add appends the column after the existing ones, so the link appears as the
                    // last column unless its DisplayIndex is changed later.
                    vdgvControl.Columns.Add(DataGridViewLinkColumn);
                }

                // These four columns stay bound to the data but are hidden from view. Each must
                // exist in the grid, or the null result from the lookup makes the Visible
                // assignment throw.
                vdgvControl.Columns[dtPensionProviderAPISubmission.lngenmStatusColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtPensionProviderAPISubmission.lngenmDestinationColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtPensionProviderAPISubmission.lngenmFilesubmissionTypeColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtPensionProviderAPISubmission.strXMLPathColumn.ColumnName].Visible = false;






                // Headers are set through the typed table's ColumnName values, so renaming a data
                // column updates the lookup without changing these string literals.
                vdgvControl.Columns[dtPensionProviderAPISubmission.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
                vdgvControl.Columns[dtPensionProviderAPISubmission.strJobIdColumn.ColumnName].HeaderText = "Submission Id";
                vdgvControl.Columns[dtPensionProviderAPISubmission.strPayFrequencyColumn.ColumnName].HeaderText = "Pay Frequency";
                vdgvControl.Columns[dtPensionProviderAPISubmission.lngTaxPeriodColumn.ColumnName].HeaderText = "Period Number";
                vdgvControl.Columns[dtPensionProviderAPISubmission.dtmDateCreatedColumn.ColumnName].HeaderText = "Date Submitted";

                
            }
            return blnFormLoad;
            

        }

        /// <summary>
        /// Sets only the name column's header. Other bound columns keep their data-column names as
        /// headers, so prefixed ones remain candidates for HideAdditionalColumns.
        /// </summary>
        private void SetManageRegularChargesColumnHeaders(DataGridView vdgvControl, dstLURegularCharge.tblLURegularChargeDataTable vdtRegularCharge)
        {

            dgvControl.Columns[vdtRegularCharge.strNameColumn.ColumnName].HeaderText = "Name";
        }



        /// <summary>
        /// Labels the four price-band columns. The headers present From and To as payslip-count
        /// bounds and Value as the price per payslip.
        /// </summary>
        private void SetPriceListBandsColumnHeaders(DataGridView vdgvControl, dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable vdtPriceListBand)
        {

            dgvControl.Columns[vdtPriceListBand.strBandNameColumn.ColumnName].HeaderText = "Band Name";
            dgvControl.Columns[vdtPriceListBand.lngFromColumn.ColumnName].HeaderText = "From (No. Payslips)";
            dgvControl.Columns[vdtPriceListBand.strToColumn.ColumnName].HeaderText = "To (No. Payslips)";
            dgvControl.Columns[vdtPriceListBand.dblValueColumn.ColumnName].HeaderText = "Price Per Payslip";
        }

        /// <summary>
        /// Renames all eight health-check columns. Once renamed, their headers no longer start with
        /// a type prefix, so HideAdditionalColumns leaves them visible.
        /// </summary>
        private void SetAEHealthCheckColumnHeaders(DataGridView vdgvControl, dstxAEHealthCheck.vwAEHealthCheckDataTable vdtAEHealthCheck)
        {
            
            dgvControl.Columns[vdtAEHealthCheck.strCompanyNameColumn.ColumnName].HeaderText = "Company";
            dgvControl.Columns[vdtAEHealthCheck.strClientNumberColumn.ColumnName].HeaderText = "Client Number";
            dgvControl.Columns[vdtAEHealthCheck.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtAEHealthCheck.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtAEHealthCheck.strStaffNoColumn.ColumnName].HeaderText = "Staff No.";
            dgvControl.Columns[vdtAEHealthCheck.strIssueColumn.ColumnName].HeaderText = "Issue";
            dgvControl.Columns[vdtAEHealthCheck.strAreaColumn.ColumnName].HeaderText = "Area";
            dgvControl.Columns[vdtAEHealthCheck.strFixColumn.ColumnName].HeaderText = "Fix";
        }

        /// <summary>
        /// Renames only the charge name column. Any other prefixed column in this grid keeps its
        /// raw header and can be hidden by the prefix-based helpers.
        /// </summary>
        private void SetCompanyRegularChargesColumnHeaders(DataGridView vdgvControl, dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable vdtCompanyRegularCharges)
        {
            
            dgvControl.Columns[vdtCompanyRegularCharges.strNameColumn.ColumnName].HeaderText = "Name";
        }

        /// <summary>
        /// Two headers are set here. Any other prefixed column keeps its raw name and stays subject
        /// to prefix hiding.
        /// </summary>
        private void SetCompanyInvoiceStatusColumnHeaders(DataGridView vdgvControl, dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable vdtCompanyInvoiceStatus)
        {

            dgvControl.Columns[vdtCompanyInvoiceStatus.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtCompanyInvoiceStatus.strLastInvoiceDateColumn.ColumnName].HeaderText = "Last Invoiced";
        }

        /// <summary>
        /// Some header labels differ in wording from their column names. strTotalGross is shown as
        /// "Sub Total", strGrossLessDiscount as "NET" and strTotalNet as "Total". Keep this in mind
        /// when matching grid headers back to data columns.
        /// </summary>
        private void SetInvoiceDashboardColumnHeaders(DataGridView vdgvControl, dstxInvoiceDashboard.vwInvoiceDashboardDataTable vdtCompanyInvoiceDashboard)
        {

            dgvControl.Columns[vdtCompanyInvoiceDashboard.strClientNumberColumn.ColumnName].HeaderText = "Co Ref";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strInvoiceNumberColumn.ColumnName].HeaderText = "Invoice No";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strInvoiceDateColumn.ColumnName].HeaderText = "Invoice Date";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strTotalGrossColumn.ColumnName].HeaderText = "Sub Total";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strDiscountAmountColumn.ColumnName].HeaderText = "Discount";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strGrossLessDiscountColumn.ColumnName].HeaderText = "NET";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strVATColumn.ColumnName].HeaderText = "VAT";
            dgvControl.Columns[vdtCompanyInvoiceDashboard.strTotalNetColumn.ColumnName].HeaderText = "Total";
        }

        /// <summary>
        /// Renames three columns. Any other column whose name starts with a type prefix keeps that
        /// name as its header.
        /// </summary>
        private void SetInvoiceDistributionColumnHeaders(DataGridView vdgvControl, dstxInvoiceDistribution.vwInvoiceDistributionDataTable vdtInvoiceDistribution)
        {

            dgvControl.Columns[vdtInvoiceDistribution.strAccountingReferenceColumn.ColumnName].HeaderText = "Acc Ref";
            dgvControl.Columns[vdtInvoiceDistribution.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtInvoiceDistribution.strInvoiceColumn.ColumnName].HeaderText = "Invoice Number";
        }

        /// <summary>
        /// The email header is "EmailAddress" with no space. It still does not start with "str", so
        /// HideAdditionalColumns leaves it visible.
        /// </summary>
        private void SetCompaniesWithoutPasswordsColumnHeaders(DataGridView vdgvControl, dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable vdtCompaniesWithoutPassword)
        {

            dgvControl.Columns[vdtCompaniesWithoutPassword.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtCompaniesWithoutPassword.strEmailAddressColumn.ColumnName].HeaderText = "EmailAddress";
            dgvControl.Columns[vdtCompaniesWithoutPassword.strSectionColumn.ColumnName].HeaderText = "Section";
        }

        /// <summary>
        /// Same header scheme as the companies grid, plus forename and surname columns. All five
        /// renamed headers escape the prefix-based hiding.
        /// </summary>
        private void SetEmployeesWithoutPasswordsColumnHeaders(DataGridView vdgvControl, dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable vdtEmployeesWithoutPassword)
        {

            dgvControl.Columns[vdtEmployeesWithoutPassword.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtEmployeesWithoutPassword.strEmailAddressColumn.ColumnName].HeaderText = "EmailAddress";
            dgvControl.Columns[vdtEmployeesWithoutPassword.strSectionColumn.ColumnName].HeaderText = "Section";
            dgvControl.Columns[vdtEmployeesWithoutPassword.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtEmployeesWithoutPassword.strSurnameColumn.ColumnName].HeaderText = "Surname";
        }

        /// <summary>
        /// Renames the item name column only. The remaining prefixed columns keep their raw
        /// headers.
        /// </summary>
        private void SetInvoiceItemColumnHeaders(DataGridView vdgvControl, dstInvoiceItem.tblInvoiceItemDataTable vdtInvoiceItem)
        {
            
            dgvControl.Columns[vdtInvoiceItem.strNameColumn.ColumnName].HeaderText = "Item Name";
        }

        #endregion

        #region Private Methods - Column Management

        /// <summary>
        /// Hides columns by header text, not by name. Call it after the header setters: if it runs
        /// first, it hides the columns those setters were about to rename, because they only change
        /// HeaderText and never Visible. For example, a column still headed "strSection" is hidden,
        /// while one already renamed to "Section" stays visible. StartsWith here is case-sensitive,
        /// so a header such as "Str..." is not matched.
        /// </summary>
        private void HideAdditionalColumns(DataGridView vdgvControl)
        {

            // Generalise column setting - this function hides all columns that have a header that
            // starts with 'str', 'lng', 'dbl', 'dtm' or 'bln'

            List<DataGridViewColumn> lstColumns = vdgvControl.Columns.Cast<DataGridViewColumn>().Where(c => 
                c.HeaderText.StartsWith("str") || 
                c.HeaderText.StartsWith("lng") || 
                c.HeaderText.StartsWith("dbl") || 
                c.HeaderText.StartsWith("dtm") ||
                c.HeaderText.StartsWith("bln")).ToList();


            // ToList evaluates the filter once, so the loop works over a fixed set of columns.
            foreach (DataGridViewColumn c in lstColumns)
            {
                // The selection column stays visible even if its header matches a prefix. The test
                // compares Name, not HeaderText.
                if (c.Name != "colSelect")
                {
                    c.Visible = false;
                }
            }
        }

        /// <summary>
        /// A narrower form of HideAdditionalColumns. Only headers starting with "dtm" or "bln" are
        /// hidden, so a column still headed "strSurname" or "dblAmount" stays visible here but
        /// would be hidden by the wider helper.
        /// </summary>
        private void HideTaxCheckColumns(DataGridView vdgvControl)
        {

            // Generalise column setting - this function hides all dates and booleans

            List<DataGridViewColumn> lstColumns = vdgvControl.Columns.Cast<DataGridViewColumn>().Where(c =>
                c.HeaderText.StartsWith("dtm") ||
                c.HeaderText.StartsWith("bln")).ToList();

            foreach (DataGridViewColumn c in lstColumns)
            {
                // The same exception as in HideAdditionalColumns: a column named colSelect is
                // never hidden, whatever its header says.
                if (c.Name != "colSelect")
                {
                    c.Visible = false;
                }
            }
        }

        #endregion

        #region Private Methods - Column Formatting

        /// <summary>
        /// The order of steps matters. The loop marks every column read-only, colSelect included,
        /// and the step after it makes colSelect editable again. Reversing the steps would leave
        /// the checkbox locked.
        /// </summary>
        private void SetAllColumnsToReadOnly(DataGridView vdgvControl)
        {

            // Set all columns to read-only except for the checkbox

            foreach (DataGridViewColumn c in vdgvControl.Columns)
            {
                c.ReadOnly = true;
            }

            // Grids without a selection column skip this step, because the name lookup returns
            // null.
            if (vdgvControl.Columns["colSelect"] != null)
            {
                vdgvControl.Columns["colSelect"].ReadOnly = false;
            }
        }

        #endregion

        #region Column Widths

        /// <summary>
        /// Splits the grid width as 20 + 30 + 12.5 × 4 = 100 percent over six columns. Each width
        /// is worked out from dgvControl.Width at call time. "Progress" is looked up by its literal
        /// name, so a column must already exist under exactly that name, or the assignment throws.
        /// </summary>
        private void SetActivityManagementDataGridWidth(DataGridView dgvControl, dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {

            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strAssignedToColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.dblEstimatedDurationColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns["Progress"].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
        }

        /// <summary>
        /// Uses the same six columns and the same percentages as
        /// SetActivityManagementDataGridWidth. A change to one layout does not carry over to the
        /// other.
        /// </summary>
        private void SetPayrollUserActivityManagementDataGridWidth(DataGridView dgvControl, dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {

            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strAssignedToColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.dblEstimatedDurationColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns["Progress"].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
        }

        /// <summary>
        /// The six columns sized on every call total 35 + 22.5 + 10 + 10 + 10 + 5 = 92.5 percent.
        /// When MultiSelect is on, the 7.5 percent selection column brings the total to 100.
        /// </summary>
        private void SetCompanyAutoEnrolmentDataGridWidth(DataGridView dgvControl, dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dtCompanyAutoEnrolmentStatus)
        {

            // The selection column is only sized, moved and centred when MultiSelect is on. When
            // MultiSelect is off, colSelect is never looked up, so the grid need not contain it.
            if (dgvControl.MultiSelect)
            {
                dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5, dgvControl.Width);
                // Setting DisplayIndex to 0 moves colSelect to the far left and shifts the other
                // columns one place to the right.
                dgvControl.Columns["colSelect"].DisplayIndex = 0;
                dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }
            
            dgvControl.Columns[dtCompanyAutoEnrolmentStatus.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(35, dgvControl.Width);
            dgvControl.Columns[dtCompanyAutoEnrolmentStatus.strBeneficiaryColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(22.5, dgvControl.Width);
            // "Staging Date", "intChecklistTasksCompleted" and "colView" are found by literal
            // names rather than through the typed table. Each must be present, or the width
            // assignment throws.
            dgvControl.Columns["Staging Date"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtCompanyAutoEnrolmentStatus.blnAllowTalmevikToAssessWorkersColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["intChecklistTasksCompleted"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["colView"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);

            // Centres the header text of the assessment flag column and the view column.
            dgvControl.Columns[dtCompanyAutoEnrolmentStatus.blnAllowTalmevikToAssessWorkersColumn.ColumnName].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            dgvControl.Columns["colView"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
        }

        /// <summary>
        /// Despite the method name, only the selection column gets a width (5 percent). The rest
        /// sets the order of eight columns. Assigning DisplayIndex 0 to 7 in ascending order puts
        /// each listed column in place, and any column not listed ends up after them. Unlike the
        /// MultiSelect-guarded methods, this one always needs colSelect to exist.
        /// </summary>
        private void SetCompanyAutoEnrolmentActivityDataGridWidth(DataGridView dgvControl, dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeAutoEnrolmentActivity)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns["colSelect"].DisplayIndex = 0;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.strStaffNoColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.strSurnameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.strForenamesColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmTypeDateColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmCreatedColumn.ColumnName].DisplayIndex = 5;
            dgvControl.Columns["Activity Description"].DisplayIndex = 6;
            dgvControl.Columns["Action"].DisplayIndex = 7;

            dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
        }

        /// <summary>
        /// Widths total 15 × 5 + 25 = 100 percent, with the work email given the widest share. The
        /// DisplayIndex assignments from 0 to 5 then put "Contact Type" first, followed by the five
        /// typed columns in the same order as their widths.
        /// </summary>
        private void SetCompanyContactsDataGridWidth(DataGridView dgvControl, dstxCompanyContacts.vwCompanyContactsDataTable dtCompanyContacts)
        {
            dgvControl.Columns["Contact Type"].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtCompanyContacts.strForenamesColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtCompanyContacts.strSurnameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtCompanyContacts.strTelephoneNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtCompanyContacts.strMobileNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtCompanyContacts.strWorkEmailAddressColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns["Contact Type"].DisplayIndex = 0;
            dgvControl.Columns[dtCompanyContacts.strForenamesColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[dtCompanyContacts.strSurnameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtCompanyContacts.strTelephoneNumberColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[dtCompanyContacts.strMobileNumberColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns[dtCompanyContacts.strWorkEmailAddressColumn.ColumnName].DisplayIndex = 5;
        }

        /// <summary>
        /// Widths total 12.5 + 42.5 + 22.5 + 12.5 + 10 = 100 percent. The three literal-named
        /// columns must already exist under those exact names.
        /// </summary>
        private void SetLUActivityTypesDataGridWidth(DataGridView dgvControl, dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypes)
        {
            dgvControl.Columns[dtActivityTypes.strActivityTypeNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns[dtActivityTypes.strDescriptionColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(42.5, dgvControl.Width);
            dgvControl.Columns["Rescheduling Action"].Width = intConvertColumnWidthFromPercentToPixels(22.5, dgvControl.Width);
            dgvControl.Columns["Position Relative to Payslip Date"].Width = intConvertColumnWidthFromPercentToPixels(12.5, dgvControl.Width);
            dgvControl.Columns["Default Action"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtActivityTypes.strActivityTypeNameColumn.ColumnName].DisplayIndex = 0;
            dgvControl.Columns[dtActivityTypes.strDescriptionColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Rescheduling Action"].DisplayIndex = 2;
            dgvControl.Columns["Position Relative to Payslip Date"].DisplayIndex = 3;
            dgvControl.Columns["Default Action"].DisplayIndex = 4;
        }

        /// <summary>
        /// Nine columns share 5 + 15 + 15 + 10 + 10 + 5 + 5 + 30 + 5 = 100 percent, and the same
        /// nine are then ordered 0 to 8. This places "colView" last, with a centred header.
        /// </summary>
        private void SetEmployeeAutoEnrolmentSummaryDataGridWidth(DataGridView dgvControl, dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable dtEmployeeAutoEnrolmentSummary)
        {
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strStaffNoColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strSurnameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strForenamesColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns["AE Category"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strPensionFundNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.dblEePercentColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.dblErPercentColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns["Latest Activity"].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns["colView"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strStaffNoColumn.ColumnName].DisplayIndex = 0;
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strSurnameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strForenamesColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns["AE Category"].DisplayIndex = 3;
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.strPensionFundNameColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.dblEePercentColumn.ColumnName].DisplayIndex = 5;
            dgvControl.Columns[dtEmployeeAutoEnrolmentSummary.dblErPercentColumn.ColumnName].DisplayIndex = 6;
            dgvControl.Columns["Latest Activity"].DisplayIndex = 7;
            dgvControl.Columns["colView"].DisplayIndex = 8;
            dgvControl.Columns["colView"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
        }

        /// <summary>
        /// Sets only the order of three columns: created date, then type date, then description.
        /// SetCompanyAutoEnrolmentActivityDataGridWidth puts the type date before the created date
        /// for the same table.
        /// </summary>
        private void SetEmployeeAutoEnrolmentActivityDataGridWidth(DataGridView dgvControl, dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeAutoEnrolmentActivity)
        {
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmCreatedColumn.ColumnName].DisplayIndex = 0;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmTypeDateColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Activity Description"].DisplayIndex = 2;
        }

        /// <summary>
        /// Without the selection column, the eight sized columns total 20 + 25 + 10 + 10 + 10 + 10
        /// + 12 + 3 = 100 percent. With MultiSelect on, the extra 7.5 percent for colSelect raises
        /// the requested total to 107.5.
        /// </summary>
        private void SetCompanyAutoEnrolmentPostStagingDataGridWidth(DataGridView dgvControl, dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtAEPostStaging)
        {
            // As in SetCompanyAutoEnrolmentDataGridWidth, colSelect is only touched, and so only
            // required, when MultiSelect is on.
            if (dgvControl.MultiSelect)
            {
                dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5, dgvControl.Width);
                dgvControl.Columns["colSelect"].DisplayIndex = 0;
                dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }

            dgvControl.Columns[dtAEPostStaging.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.strPensionFundNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.lngCommsCountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["Last Synced"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["3 Year Anniversary"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["Re-enrolment Date"].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
            dgvControl.Columns["colView"].Width = intConvertColumnWidthFromPercentToPixels(3, dgvControl.Width);
            // The order starts at 1, leaving position 0 to whichever column ends up there. That is
            // colSelect when the MultiSelect branch above ran.
            dgvControl.Columns[dtAEPostStaging.strCompanyNameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[dtAEPostStaging.strPensionFundNameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[dtAEPostStaging.lngCommsCountColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns["Last Synced"].DisplayIndex = 5;
            dgvControl.Columns["3 Year Anniversary"].DisplayIndex = 6;
            dgvControl.Columns["Re-enrolment Date"].DisplayIndex = 7;
            dgvControl.Columns["colView"].DisplayIndex = 8;
            dgvControl.Columns["colView"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
        }

        /// <summary>
        /// Splits the grid as 50 + 25 + 25 = 100 percent. "Type" is looked up by its literal name
        /// rather than through the typed table.
        /// </summary>
        private void SetManageRegularChargesDataGridWidth(DataGridView dgvControl, dstLURegularCharge.tblLURegularChargeDataTable dtRegularCharge)
        {
            dgvControl.Columns[dtRegularCharge.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(50, dgvControl.Width);
            dgvControl.Columns[dtRegularCharge.dblAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns["Type"].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
        }

        /// <summary>
        /// The band name takes 40 percent and the three numeric columns take 20 percent each, a
        /// total of 100.
        /// </summary>
        private void SetPriceListBandsDataGridWidth(DataGridView dgvControl, dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable vdtPriceListBand)
        {
            dgvControl.Columns[vdtPriceListBand.strBandNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(40, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.lngFromColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.strToColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.dblValueColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
        }

        /// <summary>
        /// Widths total 25 + 25 + 15 + 15 + 20 = 100 percent. "Status" is a literal-named column
        /// that must already be in the grid.
        /// </summary>
        private void SetEmployeesForEmailP60ByCompanyDataGridWidth(DataGridView dgvControl, dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable dtEmployeesForP60)
        {
            dgvControl.Columns[dtEmployeesForP60.strForenamesColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.strSurnameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.strPayFrequencyColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.lngPayWMColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns["Status"].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
        }

        #endregion
    }
}
