/*
 * Business layer for the temp update table, which records a field change as table, field, old and
 * new value, keyed to a web primary key. Each method builds its own clsDALTempUpdate or
 * clsDALDynamicSQL per call, so no state is kept between calls. Whole-row inserts and updates run
 * clsTempUpdateValidate first, and SaveRow picks insert or update from the row's primary key.
 * Overloads that take a connection and transaction pass both to the data layer.
 * ProcessTempUpdateRecord applies one stored change to the named local table and then hands over
 * to ProcessTempUpdateSpecialCases for follow-on updates or pay history saves.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DraleRix.Payroll;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields, so a new instance behaves exactly like any existing one.
    /// </summary>
    public class clsTempUpdate
    {
        public bool SetRowDefaults(ref dstTempUpdate.tblTempUpdateRow rdrTempUpdate)
        {
            //------------------------------------------------------------------
            // Given a datarow, set the values of that datarow to the
            // application defaults.
            //
            // Row is passed by ref so it can be updated here.
            //
            // Returns true if successful in setting values.
            //------------------------------------------------------------------

            bool blnReturn = true;

            // Each listed column is set to zero, an empty string or the shared default date.
            // lngPKTempUpdate is not among them, so whatever key the row already holds still
            // decides whether SaveRow inserts or updates it.
            try
            {
                rdrTempUpdate.lngWFKTempUpdate = 0;
                rdrTempUpdate.lngWebPrimaryKey = 0;
                rdrTempUpdate.strTableName = "";
                rdrTempUpdate.strFieldName = "";
                rdrTempUpdate.strNewValue = "";
                rdrTempUpdate.strOldValue = "";
                rdrTempUpdate.strCreatedByUser = "";
                // dtmCreated gets the shared default date constant, not the current time.
                rdrTempUpdate.dtmCreated = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // The three enum-backed state columns start at 0; what 0 means is defined by those
                // enums, not here.
                rdrTempUpdate.lngenmRowState = 0;
                rdrTempUpdate.strDataType = "";
                rdrTempUpdate.lngenmUpdateState = 0;
                rdrTempUpdate.lngenmProcessState = 0;
            }
            catch (SqlException e)
            {
                // Every exception is rethrown, so the caller sees it and this method returns a
                // value only when the try block completes.
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            // Reached only without an exception, so this method always returns true.
            return blnReturn;
        }

        public bool GetTempUpdateRow(int vintPK, ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            //------------------------------------------------------------------
            // Given a row PK, load the dataset with the 
            // row from the database of that PK.
            //
            // Returns true if successful in getting row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            // A fresh data-access object is created on each call and shared with nothing else.
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // The result comes straight from SelectRow, which receives the caller's table by
                // ref; no checks are added here.
                blnReturn = DALTempUpdate.SelectRow(vintPK, ref rdtTempUpdate);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool GetTempUpdateRows(ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            //--------------------------------------------------------------------
            // Given a set of criteria, load the dataset with the relevant
            // rows from the database that satisfy the criteria.
            //
            // Returns true if successful in getting row(s).
            //--------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // No criteria are passed, so the data layer's SelectRows alone decides which rows
                // are loaded.
                blnReturn = DALTempUpdate.SelectRows(ref rdtTempUpdate);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool DeleteTempUpdateRow(int vintPK)
        {
            //------------------------------------------------------------------
            // Given a primary key, delete the corresponding row.
            //
            // Returns true if successful in deleting the row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // The return value is whatever DeleteRow reports; no existence check is made
                // first.
                blnReturn = DALTempUpdate.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool DeleteTempUpdateRows()
        {
            //------------------------------------------------------------------
            // Given a set of criteria, delete all relevant rows
            // that satisfy the criteria
            //
            // Returns true if successful in deleting the rows.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Takes no arguments, so which rows are removed is fixed entirely inside the data
                // layer's DeleteRows.
                blnReturn = DALTempUpdate.DeleteRows();
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //------------------------------------------------------------------
            // Validate then insert the data row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();
            clsTempUpdateValidate VALTempUpdate = new clsTempUpdateValidate();

            try
            {
                // Validation comes before any database work. The caller's message list is handed
                // to the validator, so any messages it adds reach the caller. On failure this
                // returns false without calling the data layer or touching rintPKRowJustInserted.
                if (VALTempUpdate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by ref for the data layer to set; SaveRow
                    // relies on this for its insert path.
                    blnReturn = DALTempUpdate.InsertRow(vdrTempUpdate, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool InsertRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //------------------------------------------------------------------
            // Validate then insert the data row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();
            clsTempUpdateValidate VALTempUpdate = new clsTempUpdateValidate();

            try
            {
                // Same validate-first rule as the overload above, but the connection and
                // transaction go to the data layer by ref. Nothing here commits, rolls back or
                // closes them, so ending the transaction stays with the caller, including after a
                // failed validation.
                if (VALTempUpdate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage))
                {
                    blnReturn = DALTempUpdate.InsertRow(vdrTempUpdate, ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //------------------------------------------------------------------
            // Validate then update the data row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();
            clsTempUpdateValidate VALTempUpdate = new clsTempUpdateValidate();

            try
            {
                // Same validate-first rule as InsertRow; no key comes back because the row is
                // expected to carry one already.
                if (VALTempUpdate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage))
                {
                    blnReturn = DALTempUpdate.UpdateRow(vdrTempUpdate);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //------------------------------------------------------------------
            // Validate then update the data row. Update to the database
            // will be contained in the given transaction.
            //
            // vdrTempUpdate.lngPKTempUpdate used to determined row.
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();
            clsTempUpdateValidate VALTempUpdate = new clsTempUpdateValidate();

            try
            {
                if (VALTempUpdate.ValidateTempUpdate(vdrTempUpdate, ref rlsBLLMessage))
                {
                    // The update runs on the caller's connection and inside the caller's
                    // transaction, as in the transactional InsertRow.
                    blnReturn = DALTempUpdate.UpdateRow(vdrTempUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool SaveRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //------------------------------------------------------------------
            // Deterime if should insert or update row, and save back to the
            // database.
            //
            // Returns true if successful in saving the row.
            //------------------------------------------------------------------

            bool blnReturn = true;

            try
            {
                // A positive lngPKTempUpdate means an existing row. For example, 42 goes to
                // UpdateRow and rintPKRowJustInserted is left as passed in, while 0 or any
                // negative value goes to InsertRow.
                if (vdrTempUpdate.lngPKTempUpdate > 0)
                {
                    blnReturn = UpdateRow(vdrTempUpdate, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = InsertRow(vdrTempUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool SaveRow(dstTempUpdate.tblTempUpdateRow vdrTempUpdate,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //------------------------------------------------------------------
            // Deterime if should insert or update row, and save back to the
            // database. Update to the database will be contained in the
            // given transaction.
            //------------------------------------------------------------------

            bool blnReturn = true;

            try
            {
                // Same key test as the other SaveRow, but both branches use the transactional
                // overloads, so either path uses the caller's connection and transaction.
                if (vdrTempUpdate.lngPKTempUpdate > 0)
                {
                    blnReturn = UpdateRow(vdrTempUpdate, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrTempUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage,
                        ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool GetRowsByWFKTempUpdate(long vlngWFK,
            ref QUAVOLIX.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Filters on the WFK value, taken here as a long.
                // UpdateTempUpdateProcessStateByWFKTempUpdate takes the same kind of key as an
                // int, so a value outside int range cannot be passed there.
                blnReturn = DALTempUpdate.SelectByWFKTempUpdate(vlngWFK, ref rdtTempUpdate);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool DeleteRowsByWFKTempUpdate(long vlngWFK)
        {
            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Removes rows by the same WFK value that GetRowsByWFKTempUpdate reads by; which
                // rows match is decided in the data layer.
                blnReturn = DALTempUpdate.DeleteByWFKTempUpdate(vlngWFK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool GetTempUpdateRowsByenmProcessState(DraleRix.Payroll.Enums.SyncProcessState lngenmTempUpdateProcessState,
            ref dstTempUpdate.tblTempUpdateDataTable rdtTempUpdate)
        {
            //------------------------------------------------------------------
            // Gets all rows from the database with the given Process State
            //
            // Returns true if successful in getting row(s).
            //------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // The process-state enum is passed through unchanged, and the data layer fills the
                // table the caller passed by ref.
                blnReturn = DALTempUpdate.SelectTempUpdateRowsByenmProcessState(
                    lngenmTempUpdateProcessState, ref rdtTempUpdate);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateTempUpdateState(int vlngPKTempUpdate, DraleRix.Payroll.Enums.SyncState vlngenmTempUpdateState)
        {
            //-------------------------------------------------------------------
            // Calls the relvant update state method in the DAL layer.
            //
            // Returns true if successful in update the row.
            //-------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Changes only the SyncState of one row identified by its key; unlike UpdateRow,
                // no validation runs.
                blnReturn = DALTempUpdate.UpdateTempUpdateState(vlngPKTempUpdate, vlngenmTempUpdateState);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateTempUpdateProcessState(int vlngPKTempUpdate, DraleRix.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            //-------------------------------------------------------------------
            // Calls the relvant update process state method in the DAL layer.
            //
            // Returns true if successful in update the row.
            //-------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Same pattern as UpdateTempUpdateState but for SyncProcessState, the value that
                // GetTempUpdateRowsByenmProcessState filters on.
                blnReturn = DALTempUpdate.UpdateTempUpdateProcessState(vlngPKTempUpdate, vlngenmTempUpdateProcessState);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateTempUpdateProcessStateByWFKTempUpdate(int vlngWFKTempUpdate,
            DraleRix.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            //-------------------------------------------------------------------
            // Calls the relvant update process state method in the DAL layer.
            //
            // Returns true if successful in update the row.
            //-------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // Rows are chosen by WFK rather than by primary key; the int here pairs with the
                // long taken by GetRowsByWFKTempUpdate and DeleteRowsByWFKTempUpdate.
                blnReturn = DALTempUpdate.UpdateTempUpdateProcessStateByWFKTempUpdate(vlngWFKTempUpdate, vlngenmTempUpdateProcessState);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateTempUpdateProcessStateFromStringOfPKs(string strListOfPKTempUpdate, DraleRix.Payroll.Enums.SyncProcessState vlngenmTempUpdateProcessState)
        {
            //-------------------------------------------------------------------
            // Calls the relvant update process state method in the DAL layer.
            //
            // Returns true if successful in update the row.
            //-------------------------------------------------------------------

            bool blnReturn = true;
            clsDALTempUpdate DALTempUpdate = new clsDALTempUpdate();

            try
            {
                // The PK list is passed to the data layer as one string with no parsing or checks
                // here, so it must already be in the format the data layer expects.
                blnReturn = DALTempUpdate.UpdateTempUpdateProcessStateFromStringOfPKs(strListOfPKTempUpdate, vlngenmTempUpdateProcessState);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool ProcessTempUpdateRecord(QUAVOLIX.Datasets.Standard.dstTempUpdate.tblTempUpdateRow drTempUpdate,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //----------------------------------------------------------------
            // Build the update sql and update the row corresponding to that
            // temp update row, in the local database.
            //
            // Returns true if process is successful.
            //----------------------------------------------------------------

            bool blnReturn = false;
            // Starts false; each path below sets it explicitly before returning.
            string strSql = "";
            clsDALDynamicSQL dynSql = new clsDALDynamicSQL();

            //the field name
            string strFieldName = drTempUpdate.strFieldName;
            //the new value
            string strNewValue = drTempUpdate.strNewValue;

            try
            {
                // The field name and new value are copied into locals because this call can
                // rewrite both by ref into their local-database form. The row keeps its original
                // values. The SQL then built targets strTableName and matches the lngWPK column
                // against lngWebPrimaryKey, and every later step, including the error messages,
                // uses the rewritten pair.
                clsConversion.GetLocalDBFieldNameAndValueForUpdate(
                    ref strFieldName, ref strNewValue, ref rlsBLLMessage);

                //Construct the sql.
                strSql = DraleRix.Generic.clsString.GetUpdateString(drTempUpdate.strTableName,
                    strFieldName, strNewValue, drTempUpdate.lngWebPrimaryKey, drTempUpdate.strDataType, "lngWPK");

                //Update table with sql
                if (!dynSql.UpdateRow(strSql, strNewValue))
                {
                    // A failed main update is reported as Critical and ends processing, so the
                    // special cases never run for a change that was not applied.
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName +
                        "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                    blnReturn = false;
                }
                else
                {
                    // Follow-on changes run only after the main update succeeds, and their result
                    // becomes this method's result. For example, a successful main update followed
                    // by a failed special-case update returns false.
                    blnReturn = ProcessTempUpdateSpecialCases(drTempUpdate,
                        strFieldName, strNewValue , ref rlsBLLMessage);
                }
            }
            catch (SqlException e)
            {
                // Here a SqlException is not rethrown. It becomes a Critical message carrying the
                // database error text plus a false result, so the caller sees the failure only
                // through the return value and the message list. Any other exception still
                // propagates.
                blnReturn = false;
                rlsBLLMessage.Add(new clsBLLMessage(e.Message + " Unable to update " + drTempUpdate.strTableName +
                    "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool ProcessTempUpdateSpecialCases(QUAVOLIX.Datasets.Standard.dstTempUpdate.tblTempUpdateRow drTempUpdate,
            string strFieldName, string strNewValue, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //----------------------------------------------------------------
            // Construct the sql for changes to be made to the database
            // given the various possible fields in the temp upate table.
            //
            // Returns true if process is successful.
            //----------------------------------------------------------------

            bool blnReturn = true;
            // Stays empty unless one of the branches below builds SQL or receives it from the pay
            // history save.
            string strSql = "";
            clsDALDynamicSQL dynSql = new clsDALDynamicSQL();

            // strFieldName and strNewValue are by-value parameters, so the by-ref rewrites below
            // change only this method's copies, not the values held in ProcessTempUpdateRecord.
            try
            {
                //Special cases, the fields don't directly correspond to fields in the database
                //or they have different effects depending on the new value.
                if (clsConversion.GetLocalDBFieldNameAndValueForSpecialCases(ref strFieldName, ref strNewValue))
                {
                    // For a special case, the rewritten field is set on rows whose lngFK column
                    // matches lngWebPrimaryKey, rather than on the lngWPK column used by the main
                    // update.
                    strSql = DraleRix.Generic.clsString.GetUpdateString(drTempUpdate.strTableName,
                        strFieldName, strNewValue, drTempUpdate.lngWebPrimaryKey, drTempUpdate.strDataType, "lngFK");

                    //Update table with sql
                    blnReturn = dynSql.UpdateRow(strSql, strNewValue);
                }

                //If a field is linked to an employee that won't affect their pay going forward then we need to
                //also enter a record in the pay history.
                else if (clsPayHistory.IsPayHistoryFieldLinkedToEmployee(drTempUpdate.strTableName, strFieldName))
                {
                    // The SQL handed back through strSql runs only when the pay history save
                    // returns true; otherwise no second update is made here.
                    if (clsPayHistory.SavePayHistoryFromTempUpdateRecord(drTempUpdate,
                        strFieldName, strNewValue, ref strSql, ref rlsBLLMessage))
                    {
                        //Update table with sql
                        blnReturn = dynSql.UpdateRow(strSql, strNewValue);
                    }
                }

                // blnReturn starts true, so a field that is neither a special case nor linked to
                // pay history passes with no message. This message is reached only when a
                // dynSql.UpdateRow call returns false, and it shows the rewritten field name and
                // value.
                if (blnReturn == false)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to update " + drTempUpdate.strTableName +
                        "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
                }
            }
            catch (SqlException e)
            {
                // As in ProcessTempUpdateRecord, a SqlException becomes a Critical message and a
                // false result, while other exceptions are rethrown.
                blnReturn = false;
                rlsBLLMessage.Add(new clsBLLMessage(e.Message + " Unable to update " + drTempUpdate.strTableName +
                    "." + strFieldName + " with value " + strNewValue, clsEnum.enmMessageType.Critical));
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
