/*
 * Business layer for the sync-queue table. Each method creates a fresh clsDALTempSync, and for
 * writes a clsTempSyncValidate, then forwards its arguments and hands back the DAL's bool,
 * rethrowing any exception rather than turning it into false. Writes run validation first and
 * reach the DAL only if it passes. SaveRow picks update or insert from the row's primary key, and
 * the overloads taking a SqlConnection and SqlTransaction let a caller run these writes inside its
 * own transaction. Two helpers build a queue row for an entity and store it through SaveRow, while
 * SelectByEnumOperation runs its own stored procedure instead of going through the DAL.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    #region clsTempSync

    /// <summary>
    /// Description of clsTempSync.
    /// </summary>
    public class clsTempSync
    {
        #region Methods

        #region SetRowDefaults

        /// <summary>
        /// This method sets a row of the dataset default values.
        /// </summary>
        /// <param name="rdrTempSync">
        /// The row being set up to default values.
        /// </param>
        /// <returns>
        /// true if the row is set to default values; otherwise true.
        /// </returns>
        public bool SetRowDefaults(ref dstTempSync.tblTempSyncRow rdrTempSync)
        {
            // The result stays true unless an exception is thrown, and each catch rethrows, so a
            // caller gets either true or an exception.
            bool vblnResult = true;
            try
            {
                // The key, enum and company columns are zeroed and the entity name is emptied. The
                // row is passed by ref, so these assignments land on the caller's row object. The
                // primary key column lngPKTempSync is not touched here.
                rdrTempSync.lngWebPrimaryKey = 0;
                rdrTempSync.lngLocalPrimaryKey = 0;
                rdrTempSync.lngenmOperation = 0;
                rdrTempSync.lngenmPortalRowStatus = 0;
                rdrTempSync.strEntityName = "";
                rdrTempSync.lngWFKCompany = 0;
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                // Rethrows the caught exception, so the SQL error reaches the caller instead of
                // becoming a false return.
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SELECT

        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK via clsDALTempSync.SelectRow.
        /// The table is passed by ref so the DAL may fill or replace it, and the bool is whatever
        /// the DAL reports.
        /// </summary>
        public bool GetTempSyncRow(int vintPK, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnResult = true;
            // A new DAL object is made on each call; nothing is cached on the class, so calls need
            // no particular order.
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.SelectRow(vintPK, ref rdtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Same pattern as GetTempSyncRow but with no key, forwarding to SelectRows to load into
        /// rdtTempSync.
        /// </summary>
        public bool GetTempSyncRows(ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.SelectRows(ref rdtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }

            return vblnResult;
        }

        #endregion
        #region DELETE

        /// <summary>
        /// Deletes the row with key vintPK through the DAL; no validation runs and no sync-queue
        /// entry is written for the deletion.
        /// </summary>
        public bool DeleteTempSyncRow(int vintPK)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// No argument narrows this call, so which rows go is decided entirely by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeleteTempSyncRows()
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region INSERT

        /// <summary>
        /// Insert path without a caller transaction: validation first, then the DAL insert, which
        /// reports the new key back through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDALTempSync = new clsDALTempSync();
            clsTempSyncValidate vobjValidate = new clsTempSyncValidate();
            try
            {
                // The validator adds any messages to the caller's rlsBLLMessage list. When it
                // fails, the DAL is never called and rintPKRowJustInserted keeps the value the
                // caller passed in.
                if (vobjValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALTempSync.InsertRow(vdrTempSync, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation is reported only as false; the reasons are left in
                    // rlsBLLMessage for the caller to read.
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Same as the other InsertRow but runs the insert on the caller's connection and
        /// transaction. Nothing here opens, commits or rolls back, so that stays with the caller.
        /// </summary>
        public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDALTempSync = new clsDALTempSync();
            clsTempSyncValidate vobjValidate = new clsTempSyncValidate();
            try
            {
                if (vobjValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    // rcnn and rtrn go to the DAL by ref, so whatever the DAL does to them is
                    // visible to the caller afterwards.
                    vblnResult = vobjDALTempSync.InsertRow(vdrTempSync, 
                        ref rintPKRowJustInserted,ref rcnn,ref rtrn);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region UPDATE

        /// <summary>
        /// Validates, then updates through the DAL's own connection; a row that fails validation is
        /// not written and false is returned.
        /// </summary>
        public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDALTempSync = new clsDALTempSync();
            clsTempSyncValidate vobjValidate = new clsTempSyncValidate();
            try
            {
                if (vobjValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALTempSync.UpdateRow(vdrTempSync);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }
        /// <summary>
        /// Transactional form of UpdateRow: the same validation gate, with the update run on the
        /// caller's rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync, 
            ref List<clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDALTempSync = new clsDALTempSync();
            clsTempSyncValidate vobjValidate = new clsTempSyncValidate();
            try
            {
                if (vobjValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALTempSync.UpdateRow(vdrTempSync,ref rcnn,ref rtrn);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SAVE

        /// <summary>
        /// Chooses between update and insert from the row's primary key and returns whichever
        /// result that call gives.
        /// </summary>
        public bool SaveRow(dstTempSync.tblTempSyncRow vdrTempSync,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            try
            {
                // Any key above zero counts as an existing row: a key of 5 goes to UpdateRow,
                // while 0 or a negative value goes to InsertRow. rintPKRowJustInserted is only
                // passed on in the insert branch, so an update leaves it as it was.
                if (vdrTempSync.lngPKTempSync > 0)
                {
                    vblnResult = this.UpdateRow(vdrTempSync, ref rlsBLLMessage);
                }
                else
                {
                    vblnResult = this.InsertRow(vdrTempSync, ref
                        rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Same choice as the SaveRow above, with both branches run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(dstTempSync.tblTempSyncRow vdrTempSync,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            try
            {
                if (vdrTempSync.lngPKTempSync > 0)
                {
                    vblnResult = this.UpdateRow(vdrTempSync, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnResult = this.InsertRow(vdrTempSync, ref
                        rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SELECT_BY_FK

        /// <summary>
        /// Loads rows for one company key; vlngWFK is a long passed unchanged to the DAL.
        /// </summary>
        public bool GetRowsByWFKCompany(long vlngWFK, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.SelectByWFKCompany(vlngWFK, ref rdtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }


        /// <summary>
        /// Loads rows whose operation value matches venm through clsDALTempSync, while this class's
        /// own SelectByEnumOperation below runs a stored procedure itself.
        /// </summary>
        public bool GetRowsByEnumOperation(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.SelectByEnumOperation(venm, ref rdtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Same as GetRowsByEnumOperation but filtering on the portal row status value.
        /// </summary>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.SelectByEnumPortalRowStatus(venm, ref rdtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region DELETE_BY_FK

        /// <summary>
        /// Asks the DAL to delete by company key; no validation runs before the delete.
        /// </summary>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool vblnResult = true;
            clsDALTempSync vobjTempSync = new clsDALTempSync();
            try
            {
                vblnResult = vobjTempSync.DeleteByWFKCompany(vlngWFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        
        #region SaveTempSyncForEntity
        /// <summary>
        /// Queues a sync entry for a deleted entity row, but only when the entity's current row
        /// status is 1 or 2. For any other status nothing is written and true is returned.
        /// </summary>
        public bool SaveTempSyncDeleteForEntity(string strEntity, int intPKLocal, long intPKWeb, int intCurrentRowStatus, int lngWFKCompany)
        {
            // Work goes through a second clsTempSync instance rather than this one; the class
            // holds no fields, so the outcome is the same.
            clsTempSync vobjTempSync = new clsTempSync();

            dstTempSync.tblTempSyncDataTable vdtTempSync = new dstTempSync.tblTempSyncDataTable();
            // NewRow creates a row shaped like the table but not added to it; here it only carries
            // values into SaveRow.
            dstTempSync.tblTempSyncRow vdrTempSync = (dstTempSync.tblTempSyncRow)vdtTempSync.NewRow();
            // Receives the new queue key on insert. It and vlsBLLMessage stay local, so callers
            // see only the bool.
            int vintPKTempSync = 0;
            List<clsBLLMessage> vlsBLLMessage = new List<clsBLLMessage>();

            bool vblnResult = true;

            try
            {
                //only need to add sync for updated or synced rows, when something is deleted
                //that is directly saved to the web...not set for sync, only when something is
                //deleted that HAS been syncing before.....
                if (intCurrentRowStatus == 2 || intCurrentRowStatus == 1)
                {

                    vdrTempSync.strEntityName = strEntity;
                    // Writes operation 3. SaveTempSyncBackProcessForEntity below writes 2 in this
                    // column and otherwise builds the same row.
                    vdrTempSync.lngenmOperation = 3;
                    vdrTempSync.lngLocalPrimaryKey = intPKLocal;
                    // The web key arrives as a long and is cast to int. In the default unchecked
                    // context a value above int.MaxValue wraps; for example, 4294967297 becomes 1.
                    vdrTempSync.lngWebPrimaryKey = (int)intPKWeb;
                    vdrTempSync.lngenmPortalRowStatus = 2;
                    vdrTempSync.lngWFKCompany = lngWFKCompany;
                    // SaveRow routes on lngPKTempSync, which is not set on this row here, and
                    // validation runs before any write.
                    vblnResult = vobjTempSync.SaveRow(vdrTempSync, ref vintPKTempSync, ref vlsBLLMessage);
                }
            }
            catch (Exception e)
            {
                // Only the general catch is present, so any exception, SQL or not, is rethrown
                // with its type unchanged.
                throw e;
            }

            return vblnResult;
        }

        /// <summary>
        /// Builds and saves a sync entry in the same way as SaveTempSyncDeleteForEntity, under the
        /// same status 1 or 2 condition, differing only in the operation value written.
        /// </summary>
        public bool SaveTempSyncBackProcessForEntity(string strEntity, int intPKLocal, long intPKWeb, int intCurrentRowStatus, int lngWFKCompany)
        {
            clsTempSync vobjTempSync = new clsTempSync();

            dstTempSync.tblTempSyncDataTable vdtTempSync = new dstTempSync.tblTempSyncDataTable();
            dstTempSync.tblTempSyncRow vdrTempSync = (dstTempSync.tblTempSyncRow)vdtTempSync.NewRow();
            int vintPKTempSync = 0;
            List<clsBLLMessage> vlsBLLMessage = new List<clsBLLMessage>();

            bool vblnResult = true;

            try
            {
                if (intCurrentRowStatus == 2 || intCurrentRowStatus == 1)
                {

                    vdrTempSync.strEntityName = strEntity;
                    vdrTempSync.lngenmOperation = 2;
                    vdrTempSync.lngLocalPrimaryKey = intPKLocal;
                    vdrTempSync.lngWebPrimaryKey = (int)intPKWeb;
                    vdrTempSync.lngenmPortalRowStatus = 2;
                    vdrTempSync.lngWFKCompany = lngWFKCompany;
                    vblnResult = vobjTempSync.SaveRow(vdrTempSync, ref vintPKTempSync, ref vlsBLLMessage);
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return vblnResult;
        }
        #endregion

        #region DeleteRowByWPKAndEntity
        /// <summary>
        /// Deletes queue rows matching both a web key and an entity name; the two values go
        /// straight to the DAL.
        /// </summary>
        public bool DeleteRowByWPKAndEntity(Int64 intWPK, String strEntityName)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDAL = new clsDALTempSync();
            try
            {
                vblnResult = vobjDAL.DeleteRowByWPKAndEntity(intWPK,strEntityName);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion

        #region SelectRowsForEntityByOperationAndWPK
        /// <summary>
        /// Filters by company key and operation: the enum is cast to its int value and passed with
        /// lngWFKCompany to SelectRowsByOperationAndWFKCompany.
        /// </summary>
        public bool SelectRowsForEntityByOperationAndWPK(Int32 lngWFKCompany,
            GalneRen.Portal.Enums.TempSyncOperation enmTempSyncOperation,
            ref dstTempSync.tblTempSyncDataTable dtTempSync)
        {
            bool vblnResult = true;
            clsDALTempSync vobjDAL = new clsDALTempSync();
            try
            {
                vblnResult = vobjDAL.SelectRowsByOperationAndWFKCompany(lngWFKCompany, 
                    (int)enmTempSyncOperation, ref dtTempSync);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        /// <summary>
        /// Loads rows whose operation matches venm by running the stored procedure
        /// spSelectByEnumForTempSyncByOperation on its own connection, without clsDALTempSync.
        /// Returns false when the connection-string lookup reports false or when the table holds no
        /// rows after the load.
        /// </summary>
        public bool SelectByEnumOperation(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool vblnReturn = true;
            string strSp = "";
            string strConnection = "";
            SqlConnection vobjCnn = null;
            try
            {
                //get the connection string for this object....
                clsConnection vcls = new clsConnection();
                // The lookup's result is kept as the provisional return value, and the connection
                // is built whatever that result is.
                vblnReturn = vcls.GetConnectionString(ref strConnection);
                //Instantiate a new SQLConnection, passing in the connection string.
                vobjCnn = new SqlConnection(strConnection);
                //Instantiate a new SqlCommand to perform the select...
                SqlCommand vobjCommand = new SqlCommand();
                // With the command type set to StoredProcedure, CommandText is taken as a
                // procedure name and @lngenm is sent as its parameter.
                vobjCommand.CommandType = CommandType.StoredProcedure;
                //Stored procedure name that will do the work...
                strSp = "spSelectByEnumForTempSyncByOperation";
                //Assign the SP name to the command object...
                vobjCommand.CommandText = strSp;
                //Define the input parameter's datatype
                vobjCommand.Parameters.Add("@lngenm", System.Data.SqlDbType.Int);
                vobjCommand.Parameters["@lngenm"].Value = venm;
                //Assign the connection to the command
                vobjCommand.Connection = vobjCnn;
                //Open the connection to SQL...
                vobjCnn.Open();
                // DataTable.Load merges the reader's rows into whatever rdtTempSync already holds,
                // matching on its primary key if it has one.
                rdtTempSync.Load(vobjCommand.ExecuteReader());
                // The count covers every row in the table after the merge, so a table that already
                // had rows returns true even when the procedure found none.
                if (rdtTempSync.Rows.Count == 0)
                {
                    vblnReturn = false;
                }
                // Closes on success; the finally block also disposes the connection, which covers
                // the path where an exception skips this line.
                vobjCnn.Close();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                System.Data.DataRow[] rowsInError = rdtTempSync.GetErrors();
                vblnReturn = false;
                throw e;
            }
            finally
            {
                // vobjCnn is null only if the failure came before the SqlConnection was built, for
                // example in the connection-string lookup.
                if (vobjCnn != null)
                {
                    vobjCnn.Dispose();
                }
            }
            return vblnReturn;
        }
        #endregion
    }

    #endregion
}
