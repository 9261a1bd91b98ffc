/*
 * Adds formatted, display-only string columns to typed data tables, and sets header text, widths
 * and column order on grids bound to such tables. Each Create method adds one column and fills it
 * row by row from numeric, type-code or date fields on the same row. Failures reach the caller as
 * the rethrown exception, so the bool result is true whenever a Create method returns. The Set
 * methods look grid columns up by the typed tables' column names or by literal names, so the grid
 * must already hold those columns, which means binding comes before these calls.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using GalneRen;
using GalneRen.Generic.Enums;
using DORVAVO;
using DORVAVO.Datasets;
using BRASAVEL;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        /// <summary>
        /// Function creates an additional column named "Amount" from existing 
        /// Amount and Amount Type columns
        /// </summary>
        /// <param name="dtRegularCharge"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateManageRegularChargeAmountColumn(DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable dtRegularCharge)
        {
            // Reads each row's amount type and amount, and writes the formatted text into a new
            // "Amount" column that sits beside the numeric dblAmount column. The source value
            // itself is left unchanged.
            bool blnSuccess = true;
            DataColumn dclAmount = new DataColumn();
            try
            {
                dclAmount.ColumnName = "Amount";
                dclAmount.DataType = typeof(string);
                // DataColumnCollection.Add throws DuplicateNameException if an "Amount" column is
                // already present, so this method can run only once per table instance. Unlike the
                // Status builders, it has no Contains check.
                dtRegularCharge.Columns.Add(dclAmount);
                // Rows that exist when the column is added start with DBNull in it, and the loop
                // overwrites every one. Writing a value moves an Unchanged row to Modified, and
                // anything that later inspects RowState will see that.
                foreach (DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow row in dtRegularCharge.Rows)
                {
                    // The amount type is compared as an integer, so the stored type code must
                    // equal the numeric value of AmountType.Value. A DBNull amount type makes
                    // Convert.ToInt32 throw, which aborts the whole column build.
                    if (Convert.ToInt32(row[dtRegularCharge.lngenmAmountTypeColumn.ColumnName]) == Convert.ToInt32(GalneRen.Generic.Enums.AmountType.Value))
                    {
                        // "C" uses the current culture's currency format. Under an en-GB culture,
                        // 25 becomes "£25.00", and the symbol and separators change with the
                        // thread culture.
                        row[dclAmount.ColumnName] = Convert.ToDouble(row[dtRegularCharge.dblAmountColumn.ColumnName]).ToString("C");
                    }
                    else
                    {
                        // For every other amount type the value gets a fixed two decimal places
                        // and no symbol, so 25 gives "25.00" and 3.456 gives "3.46". The decimal
                        // mark still follows the current culture.
                        row[dclAmount.ColumnName] = Convert.ToDouble(row[dtRegularCharge.dblAmountColumn.ColumnName]).ToString("0.00");
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                // If a row fails, the exception escapes with the "Amount" column already added and
                // the earlier rows already filled. A retry on the same table then fails at
                // Columns.Add.
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Function creates the Send P60 "Status" column if it does not already exist
        /// </summary>
        /// <param name="dtEmployeesForEmailP60"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateSendP60StatusColumn(DORVAVO.Datasets.Extended.dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable dtEmployeesForEmailP60)
        {
            // Only adds an empty string "Status" column and never writes row values. Every
            // existing row holds DBNull in it until other code fills it.
            bool blnSuccess = true;
            DataColumn dclStatus = new DataColumn();
            try
            {
                DataColumnCollection columns = dtEmployeesForEmailP60.Columns;
                // Because of the Contains check, repeat calls on the same table do nothing rather
                // than throw, so this method can safely run again after a refresh that keeps the
                // table.
                if (!columns.Contains("Status"))
                {
                    dclStatus.ColumnName = "Status";
                    dclStatus.DataType = typeof(string);
                    dtEmployeesForEmailP60.Columns.Add(dclStatus);
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
         
        /// <summary>
        /// Function creates an additional column named "Amount" from existing 
        /// Amount and Amount Type columns
        /// </summary>
        /// <param name="dtCompanyRegularCharge"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateCompanyRegularChargeAmountColumn(DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable dtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            DataColumn dclAmount = new DataColumn();
            try
            {
                dclAmount.ColumnName = "Amount";
                dclAmount.DataType = typeof(string);
                // Calling this twice on one table throws because the name "Amount" is already
                // taken. If the Rate builder also runs on this table, the two columns coexist
                // because their names differ.
                dtCompanyRegularCharge.Columns.Add(dclAmount);
                foreach (DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyRow row in dtCompanyRegularCharge.Rows)
                {
                    // Rows are split on the integer value of AmountType.Value, the same as the
                    // standard regular-charge table above, so both screens format amounts alike.
                    if (Convert.ToInt32(row[dtCompanyRegularCharge.lngenmAmountTypeColumn.ColumnName]) == Convert.ToInt32(GalneRen.Generic.Enums.AmountType.Value))
                    {
                        // Uses culture-dependent currency text, so 12.5 shows as "£12.50" under
                        // en-GB and differently under other cultures.
                        row[dclAmount.ColumnName] = Convert.ToDouble(row[dtCompanyRegularCharge.dblAmountColumn.ColumnName]).ToString("C");
                    }
                    else
                    {
                        // For non-Value amount types the plain two-decimal form is used, with no
                        // currency symbol, so 7 gives "7.00".
                        row[dclAmount.ColumnName] = Convert.ToDouble(row[dtCompanyRegularCharge.dblAmountColumn.ColumnName]).ToString("0.00");
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Function creates an additional column named "Rate" from existing 
        /// Rate and Amount Type columns
        /// </summary>
        /// <param name="dtCompanyRegularCharge"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateCompanyRegularChargeRateColumn(DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable dtCompanyRegularCharge)
        {
            // Builds "Rate" as the mirror image of the Amount column. Rows of type
            // AmountType.Value get an empty string, and all other rows get dblRate with two
            // decimals.
            bool blnSuccess = true;
            DataColumn dclRate = new DataColumn();
            try
            {
                dclRate.ColumnName = "Rate";
                dclRate.DataType = typeof(string);
                dtCompanyRegularCharge.Columns.Add(dclRate);
                foreach (DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyRow row in dtCompanyRegularCharge.Rows)
                {
                    if (Convert.ToInt32(row[dtCompanyRegularCharge.lngenmAmountTypeColumn.ColumnName]) == Convert.ToInt32(GalneRen.Generic.Enums.AmountType.Value))
                    {
                        // For Value-type rows the rate is blanked instead of formatted, so dblRate
                        // on those rows is never read or converted. A DBNull rate there does no
                        // harm.
                        row[dclRate.ColumnName] = "";
                    }
                    else
                    {
                        // Only non-Value rows convert dblRate, so a DBNull rate throws only on
                        // these rows. As an example, 1.5 becomes "1.50".
                        row[dclRate.ColumnName] = Convert.ToDouble(row[dtCompanyRegularCharge.dblRateColumn.ColumnName]).ToString("0.00");
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Predicted Next Invoice Due" from existing invoice date and company invoice frequency
        /// </summary>
        /// <param name="dtCompanyInvoiceStatus"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateNextInvoiceDueColumn(DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable dtCompanyInvoiceStatus)
        {
            // Fills "Predicted Next Invoice Due" for each row by passing the row's invoice date
            // and invoice-frequency key to clsInvoice.GetCompanyNextInvoiceDate. The call's bool
            // result picks between a formatted date and the text "Not Configured".
            bool blnSuccess = true;
            DataColumn dclDueDate = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            // A single DateTime is shared across all rows as the ref target. It is read only when
            // the call returns true, so a stale value from an earlier row never reaches the
            // column.
            DateTime _dtNextDueDate = new DateTime();

            try
            {
                dclDueDate.ColumnName = "Predicted Next Invoice Due";
                dclDueDate.DataType = typeof(string);
                dtCompanyInvoiceStatus.Columns.Add(dclDueDate);

                foreach (DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusRow row in dtCompanyInvoiceStatus.Rows)
                {
                    // The ref argument is filled by the callee. A false result sends the row to
                    // the "Not Configured" branch whatever the callee left in _dtNextDueDate.
                    if (objBLLInvoice.GetCompanyNextInvoiceDate(row.dtmInvoiceDate, row.lngFKLUInvoiceFrequency, ref _dtNextDueDate) == true)
                    {
                        // In a custom format the "/" is replaced by the culture's date separator.
                        // Under en-GB, 5 March 2024 gives "05/03/2024". The column is a string, so
                        // sorting on it orders by text rather than by date.
                        row[dclDueDate.ColumnName] = _dtNextDueDate.ToString("dd/MM/yyyy");
                    }
                    else
                    {
                        // This literal is the only non-date text the column can hold. Code that
                        // parses the column back to a date must skip it.
                        row[dclDueDate.ColumnName] = "Not Configured";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Next Invoice Status" from existing enmStatus
        /// </summary>
        /// <param name="dtCompanyInvoiceStatus"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceStatusColumn(DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable dtCompanyInvoiceStatus)
        {
            // Turns each row's numeric status into display text through
            // clsEnumConversion.GetInvoiceStatusConstantFromEnum and writes it to a new "Next
            // Invoice Status" column. "Not Built" is written when the conversion reports failure.
            bool blnSuccess = true;
            DataColumn dclStatus = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            // strStatus is reused across rows as the ref target. It is copied into the row only on
            // a true result, so a leftover value from a previous row is never shown.
            string strStatus = "";

            try
            {
                dclStatus.ColumnName = "Next Invoice Status";
                dclStatus.DataType = typeof(string);
                dtCompanyInvoiceStatus.Columns.Add(dclStatus);

                foreach (DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusRow row in dtCompanyInvoiceStatus.Rows)
                {
                    // Casting a number to the enum never fails, even for a value the enum does not
                    // define. Whether such a value maps to text is decided only by the conversion
                    // method's bool return.
                    if (objEnumConversion.GetInvoiceStatusConstantFromEnum((GalneRen.Invoicing.Enums.InvoiceStatus)row.lngenmStatus, ref strStatus) == true)
                    {
                        row[dclStatus.ColumnName] = strStatus;
                    }
                    else
                    {
                        // "Not Built" is the fallback for any status the conversion does not map.
                        // It does not distinguish one unmapped code from another.
                        row[dclStatus.ColumnName] = "Not Built";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Status" from existing enmStatus
        /// </summary>
        /// <param name="dtCompanyInvoiceDashboard"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDashboardStatusColumn(DORVAVO.Datasets.Extended.dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtCompanyInvoiceDashboard)
        {
            // Applies the same status-to-text mapping as the "Next Invoice Status" builder, but
            // writes to a column named "Status" on the dashboard table.
            bool blnSuccess = true;
            DataColumn dclStatus = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strStatus = "";

            try
            {
                DataColumnCollection columns = dtCompanyInvoiceDashboard.Columns;
                // Both the column creation and the row filling sit inside this check. If "Status"
                // already exists, the method returns true and leaves every row as it is, so values
                // are not refreshed on a second call.
                if (!columns.Contains("Status"))
                {
                    dclStatus.ColumnName = "Status";
                    dclStatus.DataType = typeof(string);
                    dtCompanyInvoiceDashboard.Columns.Add(dclStatus);

                    // The loop runs only straight after the column is created, so every row gets
                    // either mapped text or "Not Built".
                    foreach (DORVAVO.Datasets.Extended.dstxInvoiceDashboard.vwInvoiceDashboardRow row in dtCompanyInvoiceDashboard.Rows)
                    {
                        if (objEnumConversion.GetInvoiceStatusConstantFromEnum((GalneRen.Invoicing.Enums.InvoiceStatus)row.lngenmStatus, ref strStatus) == true)
                        {
                            row[dclStatus.ColumnName] = strStatus;
                        }
                        else
                        {
                            row[dclStatus.ColumnName] = "Not Built";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Sub Total" from existing gross total column
        /// </summary>
        /// <param name="dtInvoiceDistribution"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDistributionSubTotalColumn(DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            // Copies dblTotalGross into a new "Sub Total" text column, prefixed with a pound sign.
            bool blnSuccess = true;
            DataColumn dclSubTotal = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();

            try
            {
                dclSubTotal.ColumnName = "Sub Total";
                dclSubTotal.DataType = typeof(string);
                dtInvoiceDistribution.Columns.Add(dclSubTotal);
                foreach (DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionRow row in dtInvoiceDistribution.Rows)
                {
                    // The "£" is a literal, so unlike the "C" format it does not change with
                    // culture. 100 gives "£100.00", and a negative value such as -5 gives "£-5.00"
                    // because the minus sign comes from the number format after the prefix.
                    row[dclSubTotal.ColumnName] = "£" + Convert.ToDouble(row[dtInvoiceDistribution.dblTotalGrossColumn.ColumnName]).ToString("0.00");
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Discount" from existing discount amount column
        /// </summary>
        /// <param name="dtInvoiceDistribution"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDistributionDiscountColumn(DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            // Formats dblDiscountAmount into a new "Discount" column, using the same
            // literal-pound, two-decimal pattern as the other distribution columns.
            bool blnSuccess = true;
            DataColumn dclDiscount= new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();

            try
            {
                dclDiscount.ColumnName = "Discount";
                dclDiscount.DataType = typeof(string);
                dtInvoiceDistribution.Columns.Add(dclDiscount);
                foreach (DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionRow row in dtInvoiceDistribution.Rows)
                {
                    // 12.5 becomes "£12.50". A DBNull discount throws InvalidCastException rather
                    // than showing as zero or blank.
                    row[dclDiscount.ColumnName] = "£" + Convert.ToDouble(row[dtInvoiceDistribution.dblDiscountAmountColumn.ColumnName]).ToString("0.00"); ;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "VAT (%)" from existing VAT Rate column
        /// </summary>
        /// <param name="dtInvoiceDistribution"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDistributionVATPercColumn(DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            // Shows dblVATRate as a whole-number percentage in a new "VAT (%)" column.
            bool blnSuccess = true;
            DataColumn dclVATRate = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();

            try
            {
                dclVATRate.ColumnName = "VAT (%)";
                dclVATRate.DataType = typeof(string);
                dtInvoiceDistribution.Columns.Add(dclVATRate);
                foreach (DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionRow row in dtInvoiceDistribution.Rows)
                {
                    // The "0" format rounds to a whole number and "%" is appended as plain text,
                    // so 20 gives "20%". The stored rate must already be on a 0–100 scale: 0.2
                    // would display as "0%".
                    row[dclVATRate.ColumnName] = Convert.ToDouble(row[dtInvoiceDistribution.dblVATRateColumn.ColumnName]).ToString("0") + "%";
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "VAT" from existing VAT column
        /// </summary>
        /// <param name="dtInvoiceDistribution"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDistributionVATAmountColumn(DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            // Formats dblVAT into a new "VAT" column with a literal pound sign and two decimals.
            bool blnSuccess = true;
            DataColumn dclVAT = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();

            try
            {
                dclVAT.ColumnName = "VAT";
                dclVAT.DataType = typeof(string);
                dtInvoiceDistribution.Columns.Add(dclVAT);
                foreach (DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionRow row in dtInvoiceDistribution.Rows)
                {
                    // 17.5 becomes "£17.50". The column holds text, so grid sorting orders
                    // "£100.00" before "£20.00".
                    row[dclVAT.ColumnName] = "£" + Convert.ToDouble(row[dtInvoiceDistribution.dblVATColumn.ColumnName]).ToString("0.00"); ;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Total" from existing total net column
        /// </summary>
        /// <param name="dtInvoiceDistribution"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateInvoiceDistributionTotalColumn(DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            // Formats dblTotalNet into a new "Total" column. In this table "Sub Total" comes from
            // the gross column and "Total" from the net column.
            bool blnSuccess = true;
            DataColumn dclTotal = new DataColumn();
            clsInvoice objBLLInvoice = new clsInvoice();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();

            try
            {
                dclTotal.ColumnName = "Total";
                dclTotal.DataType = typeof(string);
                dtInvoiceDistribution.Columns.Add(dclTotal);
                foreach (DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionRow row in dtInvoiceDistribution.Rows)
                {
                    // 240 becomes "£240.00", and a DBNull net total stops the loop with an
                    // exception.
                    row[dclTotal.ColumnName] = "£" + Convert.ToDouble(row[dtInvoiceDistribution.dblTotalNetColumn.ColumnName]).ToString("0.00"); ;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Rate" from existing Rate and Amount Type.
        /// </summary>
        /// <param name="dtInvoiceItem"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateBuildInvoiceItemRateColumn(DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem)
        {
            // Rate column for invoice items, following the same rule as the company regular-charge
            // Rate. Value-type items get an empty string, and all others get dblRate with two
            // decimals.
            bool blnSuccess = true;
            DataColumn dclRate = new DataColumn();
            try
            {
                dclRate.ColumnName = "Rate";
                dclRate.DataType = typeof(string);
                dtInvoiceItem.Columns.Add(dclRate);
                foreach (DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemRow row in dtInvoiceItem.Rows)
                {
                    if (Convert.ToInt32(row[dtInvoiceItem.lngenmAmountTypeColumn.ColumnName]) == Convert.ToInt32(GalneRen.Generic.Enums.AmountType.Value))
                    {
                        // A blank rate on Value-type items means dblRate is never converted for
                        // them, so a DBNull there is tolerated.
                        row[dclRate.ColumnName] = "";
                    }
                    else
                    {
                        row[dclRate.ColumnName] = Convert.ToDouble(row[dtInvoiceItem.dblRateColumn.ColumnName]).ToString("0.00");
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Quantity" from existing Quantity and Amount Type.
        /// </summary>
        /// <param name="dtInvoiceItem"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateBuildInvoiceItemQuantityColumn(DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem)
        {
            // Quantity column for invoice items, blanked for Value-type rows in the same way as
            // Rate. Items shown with an amount type other than Value therefore display both a rate
            // and a quantity.
            bool blnSuccess = true;
            DataColumn dclQunatity = new DataColumn();
            try
            {
                dclQunatity.ColumnName = "Quantity";
                dclQunatity.DataType = typeof(string);
                // Adding a second "Quantity" column to the same table throws
                // DuplicateNameException, so the Build Invoice Item builders are one-shot per
                // table.
                dtInvoiceItem.Columns.Add(dclQunatity);
                foreach (DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemRow row in dtInvoiceItem.Rows)
                {
                    if (Convert.ToInt32(row[dtInvoiceItem.lngenmAmountTypeColumn.ColumnName]) == Convert.ToInt32(GalneRen.Generic.Enums.AmountType.Value))
                    {
                        row[dclQunatity.ColumnName] = "";
                    }
                    else
                    {
                        // Quantities always show two decimals, so 3 becomes "3.00" and 0.333
                        // becomes "0.33". A DBNull quantity on a non-Value row throws.
                        row[dclQunatity.ColumnName] = Convert.ToDouble(row[dtInvoiceItem.dblQuantityColumn.ColumnName]).ToString("0.00");
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function creates an additional column named "Total" from existing sub total
        /// </summary>
        /// <param name="dtInvoiceItem"></param>
        /// <returns>bool - true if column creation is successful</returns>
        private bool CreateBuildInvoiceItemTotalColumn(DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem)
        {
            // Copies dblSubTotal into a "Total" column with two decimals and, unlike the
            // distribution "Total", no currency symbol.
            bool blnSuccess = true;
            DataColumn dclTotal = new DataColumn();
            try
            {
                dclTotal.ColumnName = "Total";
                dclTotal.DataType = typeof(string);
                dtInvoiceItem.Columns.Add(dclTotal);
                foreach (DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemRow row in dtInvoiceItem.Rows)
                {
                    // 99.999 rounds to "100.00". A DBNull sub total stops the loop with an
                    // exception, leaving the earlier rows filled.
                    row[dclTotal.ColumnName] = Convert.ToDouble(row[dtInvoiceItem.dblSubTotalColumn.ColumnName]).ToString("0.00");
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Function sets properties and display headers for Activity Management fields.
        /// </summary>
        /// <param name="dgvControl"></param>
        /// <param name="dtActivityKeyFields"></param>
        private void SetActivityManagementColumnHeaders(DataGridView dgvControl, DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {
            // Sets headers, widths and display order for six activity columns. Four are found
            // through the typed table's column names and two through literal names.
            dgvControl.Columns[dtActivityKeyFields.strAssignedToColumn.ColumnName].HeaderText = "Assigned To";
            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].HeaderText = "Regarding";
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].HeaderText = "Subject";
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].HeaderText = "Due Date";
            // "Estimate (Hrs:Mins)" and "Progress" are not columns of the typed table, so grid
            // columns with exactly these names must already exist. A missing name makes the lookup
            // fail and this assignment throws.
            dgvControl.Columns["Estimate (Hrs:Mins)"].HeaderText = "Estimate (Hrs:Mins)";
            dgvControl.Columns["Progress"].HeaderText = "Progress";

            // Each width is computed from a percentage and the grid's current width through
            // intConvertColumnWidthFromPercentToPixels. The six percentages add up to 100
            // (10+25+35+10+10+10), so resizing the grid later does not rescale the columns.
            dgvControl.Columns[dtActivityKeyFields.strAssignedToColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(35, dgvControl.Width);
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["Estimate (Hrs:Mins)"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns["Progress"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);

            // DisplayIndex values are assigned in ascending order from 0, so each assignment
            // shifts only the columns not yet placed. The final order is Regarding, Subject,
            // Progress, Assigned To, Estimate and Due Date, and any other grid columns follow from
            // index 6.
            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].DisplayIndex = 0;
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Progress"].DisplayIndex = 2;
            dgvControl.Columns[dtActivityKeyFields.strAssignedToColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns["Estimate (Hrs:Mins)"].DisplayIndex = 4;
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].DisplayIndex = 5;
        }

        /// <summary>
        /// Function sets display headers for Payroll User Activity fields.
        /// </summary>
        /// <param name="dgvControl"></param>
        /// <param name="dtActivityKeyFields"></param>
        private void SetPayrollUserActivityManagementColumnHeaders(DataGridView dgvControl, DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {
            // Only retitles four columns and leaves widths and order to the grid's defaults.
            // Unlike the management layout, there are no Assigned To or Progress columns here.
            dgvControl.Columns[dtActivityKeyFields.strRegardingColumn.ColumnName].HeaderText = "Regarding";
            dgvControl.Columns[dtActivityKeyFields.strSubjectColumn.ColumnName].HeaderText = "Subject";
            dgvControl.Columns[dtActivityKeyFields.dtmDueDateColumn.ColumnName].HeaderText = "Due Date";
            // Here the raw dblEstimatedDuration column itself carries the "Estimate (Hrs:Mins)"
            // header. The numeric value is shown as stored, not converted to hours and minutes.
            dgvControl.Columns[dtActivityKeyFields.dblEstimatedDurationColumn.ColumnName].HeaderText = "Estimate (Hrs:Mins)";
        }

        /// <summary>
        /// Function sets display headers for company AE Status fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtCompanyAEStatus"></param>
        private void SetCompanyAutoEnrolmentStatusColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable vdtCompanyAEStatus)
        {
            // Retitles the company auto-enrolment status columns on dgvControl, with headers only
            // and no widths or ordering.
            dgvControl.Columns[vdtCompanyAEStatus.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";
            dgvControl.Columns[vdtCompanyAEStatus.strBeneficiaryColumn.ColumnName].HeaderText = "Beneficiary Name";
            dgvControl.Columns[vdtCompanyAEStatus.blnAllowTalmevikToAssessWorkersColumn.ColumnName].HeaderText = "Talmevik Assessing";
            // The "% Complete" header goes on a column found by the literal name
            // "intChecklistTasksCompleted". That column must exist in the grid under exactly this
            // name.
            dgvControl.Columns["intChecklistTasksCompleted"].HeaderText = "% Complete";
        }

        /// <summary>
        /// Function sets display headers for Employee AE Summary fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtEmployeeAESummary"></param>
        private void SetEmployeeAutoEnrolmentSummaryColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable vdtEmployeeAESummary)
        {            
            // Sets eight headers for the employee auto-enrolment summary grid. Six come from the
            // typed table's column names, and "AE Category" and "Latest Activity" are looked up by
            // literal name.
            dgvControl.Columns[vdtEmployeeAESummary.strStaffNoColumn.ColumnName].HeaderText = "Staff No";
            dgvControl.Columns[vdtEmployeeAESummary.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtEmployeeAESummary.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            // The header text is the same as the lookup name, so this line changes nothing
            // visible. It still throws if no grid column called "AE Category" exists.
            dgvControl.Columns["AE Category"].HeaderText = "AE Category";
            dgvControl.Columns[vdtEmployeeAESummary.strPensionFundNameColumn.ColumnName].HeaderText = "Pension Fund";
            // Only the header text carries the percent sign. The Ee and Er values are displayed as
            // stored.
            dgvControl.Columns[vdtEmployeeAESummary.dblEePercentColumn.ColumnName].HeaderText = "Ee %";
            dgvControl.Columns[vdtEmployeeAESummary.dblErPercentColumn.ColumnName].HeaderText = "Er %";
            dgvControl.Columns["Latest Activity"].HeaderText = "Latest Activity";
        }

        /// <summary>
        /// Function sets display headers for employee AE Activity fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtEmployeeAEActivity"></param>
        private void SetEmployeeAutoEnrolmentActivityColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable vdtEmployeeAEActivity)
        {
            // Only the two date columns get readable headers. Every other column of the employee
            // activity view keeps the header the grid gave it at binding.
            dgvControl.Columns[vdtEmployeeAEActivity.dtmCreatedColumn.ColumnName].HeaderText = "Date Created";
            dgvControl.Columns[vdtEmployeeAEActivity.dtmTypeDateColumn.ColumnName].HeaderText = "Auto Enrolment Activity Date";
        }

        /// <summary>
        /// Function sets display headers for employee AE Contribution Summary fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtEmployeeAEContributionSummary"></param>
        private void SetEmployeeAutoEnrolmentContributionSummaryColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable vdtEmployeeAEContributionSummary)
        {
            // Retitles the employee-level contribution columns, starting with the pay period and
            // pay frequency that identify each row.
            dgvControl.Columns[vdtEmployeeAEContributionSummary.lngPayWMColumn.ColumnName].HeaderText = "Pay Period";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.strPayFrequencyColumn.ColumnName].HeaderText = "Pay Frequency";
            // The "(£)" in these headers is the only currency marker. The underlying doubles are
            // shown without formatting unless a cell style is set elsewhere.
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblQualifyingEarningsColumn.ColumnName].HeaderText = "Qualifying Earnings (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblPensionablePayColumn.ColumnName].HeaderText = "Pensionable Pay (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblMPEEColumn.ColumnName].HeaderText = "Employee Contribution (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblMPERColumn.ColumnName].HeaderText = "Employer Contribution (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblEmpAVCValueColumn.ColumnName].HeaderText = "AVC Contribution (£)";
            // The blnSalaryExchange column is titled "Salary Sacrifice", and the grid shows it in
            // whatever form it uses for a bool column.
            dgvControl.Columns[vdtEmployeeAEContributionSummary.blnSalaryExchangeColumn.ColumnName].HeaderText = "Salary Sacrifice";
        }

        /// <summary>
        /// Function sets display headers for company AE Contribution Summary fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtEmployeeAEContributionSummary"></param>
        private void SetCompanyAutoEnrolmentContributionSummaryColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable vdtEmployeeAEContributionSummary)
        {
            // Uses the same contribution table type as the employee version, but heads the grid
            // with staff number and names instead of pay period and frequency, so rows are told
            // apart by employee.
            dgvControl.Columns[vdtEmployeeAEContributionSummary.strStaffNoColumn.ColumnName].HeaderText = "Staff No";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblQualifyingEarningsColumn.ColumnName].HeaderText = "Qualifying Earnings (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblPensionablePayColumn.ColumnName].HeaderText = "Pensionable Pay (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblMPEEColumn.ColumnName].HeaderText = "Employee Contribution (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblMPERColumn.ColumnName].HeaderText = "Employer Contribution (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.dblEmpAVCValueColumn.ColumnName].HeaderText = "AVC Contribution (£)";
            dgvControl.Columns[vdtEmployeeAEContributionSummary.blnSalaryExchangeColumn.ColumnName].HeaderText = "Salary Sacrifice";
        }

        /// <summary>
        /// Function sets display headers for company AE Activity fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtEmployeeAEActivity"></param>
        private void SetCompanyAutoEnrolmentActivityColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable vdtEmployeeAEActivity)
        {
            // Company-level activity headers add employee identity (staff number, forenames,
            // surname) in front of the two date columns used by the employee-level version.
            dgvControl.Columns[vdtEmployeeAEActivity.strStaffNoColumn.ColumnName].HeaderText = "Staff No";
            dgvControl.Columns[vdtEmployeeAEActivity.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtEmployeeAEActivity.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtEmployeeAEActivity.dtmCreatedColumn.ColumnName].HeaderText = "Date Created";
            dgvControl.Columns[vdtEmployeeAEActivity.dtmTypeDateColumn.ColumnName].HeaderText = "Auto Enrolment Activity Date";
        }

        /// <summary>
        /// Function sets display headers for company contacts fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtCompanyContacts"></param>
        private void SetCompanyContactsColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable vdtCompanyContacts)
        {
            // Sets headers for five contact columns. Columns of the contacts view not named here
            // keep their bound names as headers.
            dgvControl.Columns[vdtCompanyContacts.strForenamesColumn.ColumnName].HeaderText = "Forenames";
            dgvControl.Columns[vdtCompanyContacts.strSurnameColumn.ColumnName].HeaderText = "Surname";
            dgvControl.Columns[vdtCompanyContacts.strTelephoneNumberColumn.ColumnName].HeaderText = "Telephone";
            dgvControl.Columns[vdtCompanyContacts.strMobileNumberColumn.ColumnName].HeaderText = "Mobile";
            dgvControl.Columns[vdtCompanyContacts.strWorkEmailAddressColumn.ColumnName].HeaderText = "Work Email";
        }

        /// <summary>
        /// Function sets display headers for activity type fields.
        /// </summary>
        /// <param name="vdgvControl"></param>
        /// <param name="vdtLUActivityTypes"></param>
        private void SetLUActivityTypesColumnHeaders(DataGridView vdgvControl, DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable vdtLUActivityTypes)
        {
            // Renames the activity-type lookup columns to "Name" and "Description". Like every Set
            // method here, it must run after the grid is bound to this table.
            dgvControl.Columns[vdtLUActivityTypes.strActivityTypeNameColumn.ColumnName].HeaderText = "Name";
            dgvControl.Columns[vdtLUActivityTypes.strDescriptionColumn.ColumnName].HeaderText = "Description";
        }
    }
}
