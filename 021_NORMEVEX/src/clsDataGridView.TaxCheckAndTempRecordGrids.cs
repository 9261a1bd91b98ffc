/*
 * Fills Windows Forms grids with three kinds of data: a tax check table fetched through clsPay, a
 * summary of temporary new records, and a table of temporary updates. Each Populate method unbinds
 * and empties the grid first. Only when the table has rows does it bind the table and run the same
 * fixed chain: hide key columns, set headers and display order, add the checkbox column for the
 * two temporary-record grids, size columns as percentages of the grid width, then make everything
 * read-only, disable sorting and clear the selection. For temporary updates, readable string
 * columns are added to the DataTable before binding, so the grid shows them in place of the raw
 * columns, which are hidden.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Data;

using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using DORVAVO;
using GalneRen;
using BRASAVEL;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        #region Populate Data Grids for Different Forms

        #region Tax check copy

        /// <summary>
        /// Gives the tax check columns fixed shares of the grid's current width. A value of 20 asks
        /// for a fifth of dgvControl.Width. Each column is found by the typed table's column name,
        /// so the grid must already hold columns generated from that table. Columns not named here
        /// keep their default width.
        /// </summary>
        private void SetTaxCheckDataGridWidth(DataGridView dgvControl,
            dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable vdtPayCheckTax)
        {
            try
            {
               dgvControl.Columns[vdtPayCheckTax.strClientNumberColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);                          

                dgvControl.Columns[vdtPayCheckTax.strCompanyNameColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);

                dgvControl.Columns[vdtPayCheckTax.strSurnameColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);           
            
                 dgvControl.Columns[vdtPayCheckTax.strForenamesColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);                

                dgvControl.Columns[vdtPayCheckTax.strCurTaxCodeColumn.ColumnName].Width =
                    intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width); 

                dgvControl.Columns[vdtPayCheckTax.strCurTaxCodeColumn.ColumnName].Width =
                    intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);

                dgvControl.Columns[vdtPayCheckTax.lngTaxWMColumn.ColumnName].Width =
                   intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            }

            catch (Exception Ex)
            {
                // A bare throw passes the original exception and its stack trace on to
                // PopulateTaxCheck.
                throw;
            }
        }

        /// <summary>
        /// Fetches the tax check rows through clsPay into the caller's table and displays them in
        /// vobjDataGridView's grid, not necessarily this instance's grid. The result is whatever
        /// GetRowsPayCheckTax returned. An empty table therefore still yields that value, with the
        /// grid left empty. The temporary-record methods below return false in that case instead.
        /// </summary>
        public Boolean PopulateTaxCheck(clsDataGridView vobjDataGridView,ref dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable rdtPayTaxCheck)
        {
            Boolean blnSucceeded = true;

            BRASAVEL.clsPay objClsPay = new BRASAVEL.clsPay();

            try
            {
                // The table is passed by ref, so the caller sees whatever table the fetch fills or
                // replaces.
                blnSucceeded = objClsPay.GetRowsPayCheckTax(ref rdtPayTaxCheck); // use data from PAYE check stored procedure

                // The DataSource is cleared first because the grid does not allow Rows.Clear while
                // it is bound. This also drops columns generated for the previous binding before
                // Columns.Clear runs.
                vobjDataGridView.dgvControl.DataSource = null;
                vobjDataGridView.dgvControl.Columns.Clear();
                vobjDataGridView.dgvControl.Rows.Clear();

                // With no rows, the grid stays unbound and empty and none of the layout helpers
                // run.
                if (rdtPayTaxCheck.Rows.Count > 0)
                {
                    // The helpers that follow index grid columns by the table's column names, so
                    // they depend on the columns this binding generates.
                    vobjDataGridView.dgvControl.DataSource = rdtPayTaxCheck;

                    //set up column headers
                    HideKeyColumns(vobjDataGridView.dgvControl);
                    vobjDataGridView.dgvControl.ColumnHeadersHeight = 100;

                    // Headers are set before columns are hidden and sized, and all of these run
                    // before the read-only and sorting settings, which apply to whatever columns
                    // exist at that point.
                    SetTaxCheckColumnHeaders(vobjDataGridView.dgvControl, rdtPayTaxCheck);
                    HideTaxCheckColumns(vobjDataGridView.dgvControl);
                    SetTaxCheckDataGridWidth(vobjDataGridView.dgvControl, rdtPayTaxCheck);

                    SetAllColumnsToReadOnly(vobjDataGridView.dgvControl);
                    DisableSorting(vobjDataGridView);
                    // The selection is cleared so the freshly bound grid shows no row as selected.
                    vobjDataGridView.dgvControl.ClearSelection();
                }

            }

            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSucceeded = false;
                throw Ex;
            }

            return blnSucceeded;
        }
        #endregion

        #region Temp New Record Summary Datagridview methods
        /// <summary>
        /// Shows the temporary new records summary in objDataGridView's grid. Unlike
        /// PopulateTaxCheck, it returns false when the table has no rows, leaving the grid empty.
        /// Exceptions are rethrown, so a caller that gets false knows there was nothing to show
        /// rather than that something failed.
        /// </summary>
        public Boolean PopulateTempNewRecordDataGrid(clsDataGridView objDataGridView, dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable dtTempNewRecordSummary)
        {
            Boolean blnSucceeded = true;

            try
            {
                objDataGridView.dgvControl.DataSource = null;
                objDataGridView.dgvControl.Columns.Clear();
                objDataGridView.dgvControl.Rows.Clear();

                if (dtTempNewRecordSummary.Rows.Count > 0)
                {
                    AddTempNewRecordAdditionalColumns(dtTempNewRecordSummary);
                    // Binding happens after the table has been given its extra columns, so the
                    // grid generates a column for every column present at this point.
                    objDataGridView.dgvControl.DataSource = dtTempNewRecordSummary;
                    HideKeyColumns(objDataGridView.dgvControl);
                    SetTempNewRecordHeaders(objDataGridView.dgvControl,dtTempNewRecordSummary);
                    // SetTempNewRecordCheckDataGridWidth runs after AddCheckBoxColumn, and by then
                    // a multi-select grid must have a column named "colSelect".
                    AddCheckBoxColumn(objDataGridView);
                    HideAdditionalColumns(objDataGridView.dgvControl);
                    SetTempNewRecordCheckDataGridWidth(objDataGridView.dgvControl, dtTempNewRecordSummary);

                    SetAllColumnsToReadOnly(objDataGridView.dgvControl);
                    DisableSorting(objDataGridView);
                    objDataGridView.dgvControl.ClearSelection();
                }
                else
                {
                    blnSucceeded = false;
                }
            }
            

            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSucceeded = false;
                throw Ex;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Sizes the temporary new records columns as percentages of the grid width. When the grid
        /// is multi-select, the select column takes 7.5 percent, so the named columns add up to 7.5
        /// + 20 + 10 + 15 + 17 + 15 = 84.5 percent. Columns such as the company name keep their
        /// default width.
        /// </summary>
        private void SetTempNewRecordCheckDataGridWidth(System.Windows.Forms.DataGridView dgvControl,
           dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable dtTempNewRecord)
        {
            try
            {
                // The select column is only sized and moved in multi-select mode. In single-select
                // mode "colSelect" is never looked up.
                if (dgvControl.MultiSelect)
                {
                    dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5, dgvControl.Width);
                    // Setting DisplayIndex 0 here moves the company name column, which
                    // SetTempNewRecordHeaders put first, to position 1, and shifts the rest along.
                    dgvControl.Columns["colSelect"].DisplayIndex = 0;
                    dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment =
                        DataGridViewContentAlignment.MiddleCenter;
                }

                dgvControl.Columns[dtTempNewRecord.strRelatedEntityDescriptionColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);

                dgvControl.Columns[dtTempNewRecord.strEntityNameColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);

                dgvControl.Columns[dtTempNewRecord.strEntityDescriptionColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);

                dgvControl.Columns[dtTempNewRecord.strDownloadedByUserColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(17, dgvControl.Width);

                dgvControl.Columns[dtTempNewRecord.dtmDownloadedColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);                
            }

            catch (Exception Ex)
            {
                throw;
            }
        }

        
        /// <summary>
        /// Set column headers for temp new record summary query
        /// </summary>
        /// <param name="vdgvControl">Data grid view</param>
        /// <param name="dtTempNewRecord">Datatable from stored procedure</param>
        public void SetTempNewRecordHeaders(DataGridView vdgvControl, 
            dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable dtTempNewRecord)
        {
            try
            {
                // An unbound grid with no columns is skipped. Once columns exist, every named
                // column must be present or the lookup fails.
                if (vdgvControl.Columns.Count > 0)
                {
                    vdgvControl.Columns[dtTempNewRecord.strEntityNameColumn.ColumnName].HeaderText = "Record Type";
                    vdgvControl.Columns[dtTempNewRecord.strEntityDescriptionColumn.ColumnName].HeaderText = "Value";
                    vdgvControl.Columns[dtTempNewRecord.strDownloadedByUserColumn.ColumnName].HeaderText = "Downloaded by User";
                    vdgvControl.Columns[dtTempNewRecord.dtmDownloadedColumn.ColumnName].HeaderText = "Date Downloaded";
                    vdgvControl.Columns[dtTempNewRecord.strCompanyNameColumn.ColumnName].HeaderText = "Company Name";

                    // now set the ordering for the columns

                    vdgvControl.Columns[dtTempNewRecord.lngWebPrimaryKeyColumn.ColumnName].Visible = false;
                    // Display order is company name, record type, value, downloaded by user, then
                    // date downloaded. Each assignment shifts the other columns, so the order of
                    // these lines matters.
                    vdgvControl.Columns[dtTempNewRecord.strCompanyNameColumn.ColumnName].DisplayIndex = 0;
                    vdgvControl.Columns[dtTempNewRecord.strEntityNameColumn.ColumnName].DisplayIndex = 1;
                    
                    vdgvControl.Columns[dtTempNewRecord.strEntityDescriptionColumn.ColumnName].DisplayIndex = 2;
                    vdgvControl.Columns[dtTempNewRecord.strDownloadedByUserColumn.ColumnName].DisplayIndex = 3;
                    vdgvControl.Columns[dtTempNewRecord.dtmDownloadedColumn.ColumnName].DisplayIndex = 4;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }


        private void AddTempNewRecordAdditionalColumns(dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable dtTempNewRecord)
        {
            try
            {
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Adds a string column called strColumnName and fills each row with the related entity
        /// name for its strEntityName. The column is added without checking whether one with that
        /// name exists. Because DataColumnCollection.Add rejects duplicate names, a second call
        /// with the same name throws, and the exception is rethrown to the caller.
        /// </summary>
        private Boolean CreateRelatedEntityNameColumnforTempNewRecord(
            dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable dtTempNewRecord, string strColumnName)
        {
            Boolean blnSucceeded = true;
            DataColumn dtcNewColumn = new DataColumn();

            try
            {
                dtcNewColumn.ColumnName = strColumnName;
                dtcNewColumn.DataType = typeof(String);
                dtTempNewRecord.Columns.Add(dtcNewColumn);

                foreach (dstxTempNewRecordsSummary.vwTempNewRecordsSummaryRow dataRow in dtTempNewRecord.Rows)
                {
                    // The typed strEntityName accessor throws if the row holds DBNull in that
                    // column.
                    dataRow[strColumnName] = GetRelatedEntityNamefromEntityName(dataRow.strEntityName);
                }
            }
            catch (Exception Ex)
            {
                blnSucceeded = false;
                throw Ex;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Maps an entity name to the name of its parent entity. "EmployeePensionFund" gives
        /// "Employee", and the nine other listed names give "Company". The comparison is
        /// case-sensitive, so "employee" matches nothing. Any unlisted name, including null, falls
        /// through the switch and returns an empty string.
        /// </summary>
        private string GetRelatedEntityNamefromEntityName(string strEntityName)
        {
            string strEntityDescription = "";

            try
            {
                switch (strEntityName)
                {
                    case "AEGroup":
                        strEntityDescription = "Company";
                        break;
                    case "Division":
                        strEntityDescription = "Company";
                        break;
                    case "Department":
                        strEntityDescription = "Company";
                        break;
                    case "EOYTotal":
                        strEntityDescription = "Company";
                        break;
                    case "Location":
                        strEntityDescription = "Company";
                        break;
                    case "AdditionDeduction":
                        strEntityDescription = "Company";
                        break;
                    case "PaymentSource":
                        strEntityDescription = "Company";
                        break;
                    case "PensionFund":
                        strEntityDescription = "Company";
                        break;
                    case "Employee":
                        strEntityDescription = "Company";
                        break;
                    case "EmployeePensionFund":
                        strEntityDescription = "Employee";
                        break;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strEntityDescription;
        }

        #endregion

        #region Temp Update Datagridview methods
        /// <summary>
        /// Shows the temporary updates in objDataGridView's grid, following the same flow as the
        /// new records grid. It returns false on an empty table and rethrows any exception.
        /// </summary>
        public Boolean PopulateTempUpdateDataGrid(clsDataGridView objDataGridView, dstTempUpdate.tblTempUpdateDataTable dtTempUpdate)
        {
            Boolean blnSucceeded = true;

            try
            {
                objDataGridView.dgvControl.DataSource = null;
                objDataGridView.dgvControl.Columns.Clear();
                objDataGridView.dgvControl.Rows.Clear();

                if (dtTempUpdate.Rows.Count > 0)
                {
                    // The readable columns must be added before binding. SetTempUpdateHeaders then
                    // indexes grid columns by the literal names "Type", "Field Name", "Old Value"
                    // and "New Value", which only exist if the grid generated them from this
                    // table.
                    AddTempUpdateAdditionalColumns(dtTempUpdate);
                    objDataGridView.dgvControl.DataSource = dtTempUpdate;
                    HideKeyColumns(objDataGridView.dgvControl);
                    SetTempUpdateHeaders(objDataGridView.dgvControl, dtTempUpdate);
                    AddCheckBoxColumn(objDataGridView);
                    // Runs after SetTempUpdateHeaders and relies on the same bound columns. It has
                    // no column-count guard of its own.
                    SetTempUpdateColumnHeaders(objDataGridView.dgvControl, dtTempUpdate);
                    HideAdditionalColumns(objDataGridView.dgvControl);
                    SetTempUpdateCheckDataGridWidth(objDataGridView.dgvControl, dtTempUpdate);

                    SetAllColumnsToReadOnly(objDataGridView.dgvControl);
                    DisableSorting(objDataGridView);
                    objDataGridView.dgvControl.ClearSelection();
                }
                else
                {
                    blnSucceeded = false;
                }
            }
            

            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                blnSucceeded = false;
                throw Ex;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Renames the header text only; display position is set in SetTempUpdateHeaders.
        /// </summary>
        private void SetTempUpdateColumnHeaders(DataGridView vdgvControl, dstTempUpdate.tblTempUpdateDataTable dtTempUpdate)
        {
            vdgvControl.Columns[dtTempUpdate.strCreatedByUserColumn.ColumnName].HeaderText = "Updated by User";
            vdgvControl.Columns[dtTempUpdate.dtmCreatedColumn.ColumnName].HeaderText = "Date Created";
        }

        /// <summary>
        /// Builds four display columns from the raw ones. "Type" and "Field Name" turn strTableName
        /// and strFieldName into sentence text. "New Value" and "Old Value" pass each raw value
        /// through GetUserFriendlyFieldValue together with the row's field name. Each call reads
        /// only raw columns, so their order does not affect the values.
        /// </summary>
        private void AddTempUpdateAdditionalColumns(dstTempUpdate.tblTempUpdateDataTable dtTempUpdate)
        {
            try
            {
                CreateUserFriendlyColumnforTempUpdate(dtTempUpdate, "Type", "strTableName", true);
                CreateUserFriendlyColumnforTempUpdate(dtTempUpdate, "Field Name", "strFieldName", true);
                CreateUserFriendlyColumnforTempUpdate(dtTempUpdate, "New Value", "strNewValue", false);
                CreateUserFriendlyColumnforTempUpdate(dtTempUpdate, "Old Value", "strOldValue", false);
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Adds a string column named strNewColumnName and fills it for each row from
        /// strOldColumnName. blnDisplayStringAsSentence chooses between sentence conversion of the
        /// raw text and value conversion keyed by the field name. If the column already exists, it
        /// returns true without refilling. A table that is shown again therefore keeps the display
        /// values computed the first time, even if the raw values have changed.
        /// </summary>
        private Boolean CreateUserFriendlyColumnforTempUpdate(
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate, string strNewColumnName, string strOldColumnName, bool blnDisplayStringAsSentence)
        {
            Boolean blnSucceeded = true;
            DataColumn dtcNewColumn = new DataColumn();

            try
            {
                // check to see whether the data field exists alread
                if (dtTempUpdate.Columns.Contains(strNewColumnName))
                {
                    return true;
                }

                dtcNewColumn.ColumnName = strNewColumnName;
                dtcNewColumn.DataType = typeof(String);
                dtTempUpdate.Columns.Add(dtcNewColumn);

                foreach (dstTempUpdate.tblTempUpdateRow dataRow in dtTempUpdate.Rows)
                {
                    if (blnDisplayStringAsSentence)
                    {
                        // A DBNull raw value turns into an empty string through ToString before
                        // conversion.
                        dataRow[strNewColumnName] = GalneRen.Generic.clsStringStatic.ConvertFieldNameToSentence(
                              dataRow[strOldColumnName].ToString());
                    }

                    else
                    {
                        // The row's own strFieldName is passed along with the raw value, so the
                        // conversion can treat the same raw text differently depending on which
                        // field it belongs to.
                        dataRow[strNewColumnName] = BRASAVEL.clsConversion.GetUserFriendlyFieldValue(
                              dataRow[dtTempUpdate.strFieldNameColumn.ColumnName].ToString(), dataRow[strOldColumnName].ToString());
                    }
                }
            }
            catch (Exception Ex)
            {
                blnSucceeded = false;
                throw Ex;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Hides the raw field name and value columns, which the readable columns replace, and
        /// orders the visible ones. The order is Type, Field Name, Old Value, New Value, created by
        /// user, then date created. Old Value is placed before New Value even though it was added
        /// to the table after it.
        /// </summary>
        private void SetTempUpdateHeaders(DataGridView vdgvControl, dstTempUpdate.tblTempUpdateDataTable dtTempUpdate)
        {
            try
            {
                if (vdgvControl.Columns.Count > 0)
                {
                    vdgvControl.Columns[dtTempUpdate.strFieldNameColumn.ColumnName].Visible = false;
                    vdgvControl.Columns[dtTempUpdate.strNewValueColumn.ColumnName].Visible = false;
                    vdgvControl.Columns[dtTempUpdate.strOldValueColumn.ColumnName].Visible = false;

                    // These literal names must match the ones passed in
                    // AddTempUpdateAdditionalColumns. Renaming either side breaks the lookup.
                    vdgvControl.Columns["Type"].DisplayIndex = 0;
                    vdgvControl.Columns["Field Name"].DisplayIndex = 1;
                    vdgvControl.Columns["Old Value"].DisplayIndex = 2;
                    vdgvControl.Columns["New Value"].DisplayIndex = 3;
                    vdgvControl.Columns[dtTempUpdate.strCreatedByUserColumn.ColumnName].DisplayIndex = 4;
                    vdgvControl.Columns[dtTempUpdate.dtmCreatedColumn.ColumnName].DisplayIndex = 5;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Sizes the temporary update columns as percentages of the grid width. The 15 and 20
        /// percent widths for field name, new value and old value go to the raw columns, which
        /// SetTempUpdateHeaders hides. The visible "Field Name", "Old Value" and "New Value"
        /// columns keep their default widths.
        /// </summary>
        private void SetTempUpdateCheckDataGridWidth(System.Windows.Forms.DataGridView dgvControl,
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate)
        {
            try
            {
                if (dgvControl.MultiSelect)
                {
                    dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5, dgvControl.Width);
                    // Putting the select column at position 0 moves "Type", placed first by
                    // SetTempUpdateHeaders, to position 1.
                    dgvControl.Columns["colSelect"].DisplayIndex = 0;
                    dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment =
                        DataGridViewContentAlignment.MiddleCenter;
                }

                dgvControl.Columns[dtTempUpdate.strTableNameColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);

                dgvControl.Columns[dtTempUpdate.strFieldNameColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);

                dgvControl.Columns[dtTempUpdate.strNewValueColumn.ColumnName].Width =
                      intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);

                dgvControl.Columns[dtTempUpdate.strOldValueColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);

                dgvControl.Columns[dtTempUpdate.strCreatedByUserColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);

                dgvControl.Columns[dtTempUpdate.dtmCreatedColumn.ColumnName].Width =
                     intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width); 
            }

            catch (Exception Ex)
            {
                throw;
            }
        }
        #endregion
        #endregion
    }
}
