/*
 * Manages rows of a sync table, where each row pairs a local record key with a web key, an entity
 * name, an operation and a portal row status. Reads, deletes and writes go to a new clsDALTempSync
 * per call, and reads fill a typed DataTable owned by the caller. Inserts and updates pass through
 * clsTempSyncValidate first. SaveRow reuses those methods, so saves are validated too, and it
 * chooses update or insert from lngPKTempSync. SaveTempSyncDeleteForEntity builds on SaveRow to
 * queue a delete for a local record, and the filter methods read rows back by operation or by
 * portal status.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    public class clsTempSync
    {
        #region Discrete Class Methods
        /// <summary>
        /// Fills the sync fields with neutral values: both keys and both enum columns become 0 and
        /// the entity name becomes an empty string. The row's own lngPKTempSync is not set here.
        /// The row is changed in place, and true is returned unless an assignment throws.
        /// </summary>
        public bool SetRowDefaults(ref dstTempSync.tblTempSyncRow rdrTempSync)
        {
            bool blnRetVal = true;

            try
            {
                rdrTempSync.lngWebPrimaryKey = 0;

                rdrTempSync.lngLocalPrimaryKey = 0;
                rdrTempSync.lngenmOperation = 0;
                rdrTempSync.lngenmPortalRowStatus = 0;
                rdrTempSync.strEntityName = "";

            }
            catch (SqlException ex)
            {
                // Errors are rethrown to the caller rather than reported through the boolean.
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        #endregion

        #region Datasource Methods
        /// <summary>
        /// Loads the sync row with key vintPK into rdtTempSync through the DAL, and the result is
        /// the DAL's boolean.
        /// </summary>
        public bool GetTempSyncRow(int vintPK, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.SelectRow(vintPK, ref rdtTempSync);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fills rdtTempSync with the rows SelectRows returns; this layer applies no filter of its
        /// own.
        /// </summary>
        public bool GetTempSyncRows(ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.SelectRows(ref rdtTempSync);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Deletes one sync row by its own key. Removal by the web and local keys goes through
        /// DeleteRowsByWPKAndLocalPK instead.
        /// </summary>
        public bool DeleteTempSyncRow(int vintPK)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Calls DeleteRows with no filter, so this layer does not narrow which sync rows are
        /// removed.
        /// </summary>
        public bool DeleteTempSyncRows()
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Validates the row and then inserts it; the new key reaches rintPKRowJustInserted only
        /// when validation passes and the DAL inserts.
        /// </summary>
        public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();
            clsTempSyncValidate objTempSyncValidate = new clsTempSyncValidate();

            try
            {
                // When ValidateTempSync returns false, the database is not touched and false is
                // returned, with any messages left in rlsBLLMessage.
                if (objTempSyncValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    blnRetVal = objDALTempSync.InsertRow(vdrTempSync, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Transactional insert: validation runs first, then the caller's connection and
        /// transaction go to the DAL unchanged. Nothing here opens, commits or disposes them.
        /// </summary>
        public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();
            clsTempSyncValidate objTempSyncValidate = new clsTempSyncValidate();

            try
            {
                if (objTempSyncValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    blnRetVal = objDALTempSync.InsertRow(vdrTempSync, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Validates the row and then updates the existing sync row; no key is passed, so the DAL
        /// works from the row itself.
        /// </summary>
        public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();
            clsTempSyncValidate objTempSyncValidate = new clsTempSyncValidate();

            try
            {
                if (objTempSyncValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    blnRetVal = objDALTempSync.UpdateRow(vdrTempSync);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Transactional update: validation runs before the caller's connection and transaction are
        /// handed to the DAL.
        /// </summary>
        public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();
            clsTempSyncValidate objTempSyncValidate = new clsTempSyncValidate();

            try
            {
                if (objTempSyncValidate.ValidateTempSync(vdrTempSync, ref rlsBLLMessage))
                {
                    blnRetVal = objDALTempSync.UpdateRow(vdrTempSync, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Routes through this class's own UpdateRow and InsertRow instead of the DAL, so saving
        /// runs the same validation. A row with lngPKTempSync 0 is inserted and
        /// rintPKRowJustInserted receives its key. A row with 7 is updated, and the key argument
        /// stays as passed.
        /// </summary>
        public bool SaveRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            try
            {
                // Zero and negative keys both count as new rows.
                if (vdrTempSync.lngPKTempSync > 0)
                {
                    blnRetVal = UpdateRow(vdrTempSync, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = InsertRow(vdrTempSync, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Transactional save: the same branch on lngPKTempSync picks the transactional update or
        /// insert, so validation still runs before the caller's transaction is used.
        /// </summary>
        public bool SaveRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            try
            {
                if (vdrTempSync.lngPKTempSync > 0)
                {
                    blnRetVal = UpdateRow(vdrTempSync, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = InsertRow(vdrTempSync, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        #endregion

        #region Custom Methods
        /// <summary>
        /// Passes an operation value to the DAL filter as an int. (int)enmOperation.Delete is the
        /// value that SaveTempSyncDeleteForEntity writes into the operation column.
        /// </summary>
        public bool GetRowsByEnumOperation(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.SelectByEnumOperation(venm, ref rdtTempSync);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same pattern filtered on portal row status; rows queued by SaveTempSyncDeleteForEntity
        /// carry (int)enmRowStatus.Update in that column.
        /// </summary>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.SelectByEnumPortalRowStatus(venm, ref rdtTempSync);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }


        /// <summary>
        /// Queues a delete of a local record for sync, but only when the record's current status is
        /// Insert or Update. Any other status writes nothing and returns true. For example,
        /// intCurrentRowStatus equal to (int)enmRowStatus.Update produces one Delete row holding
        /// intPKLocal and intPKWeb. The web key arrives as a long, the local key as an int.
        /// </summary>
        public bool SaveTempSyncDeleteForEntity(string strEntity, int intPKLocal, long intPKWeb, int intCurrentRowStatus)
        {
            // The save goes through a separate clsTempSync instance and its SaveRow, so the queued
            // row is validated before the DAL sees it.
            clsTempSync objTempSync = new clsTempSync();
            dstTempSync.tblTempSyncDataTable dtbTempSync = new dstTempSync.tblTempSyncDataTable();
            // NewRow creates a row shaped like the table without adding it; the row is never
            // placed in dtbTempSync, and SaveRow reads its fields directly.
            dstTempSync.tblTempSyncRow drwTempSync = (dstTempSync.tblTempSyncRow)dtbTempSync.NewRow();
            int intPKRow = 0;          
            // The new key and any validation messages stay in these locals, so the caller learns
            // only the boolean outcome.
            List<clsBLLMessage> lstBLLMessages = new List<clsBLLMessage>();


            bool blnRetVal = true;      //successful if we do not store a tempsync record 


            try
            {
                //write to tempsync table only if the local record is Inserted or Updated
                if (intCurrentRowStatus == (int)enmRowStatus.Insert || intCurrentRowStatus == (int)enmRowStatus.Update)
                {

                    //always DELETE
                    drwTempSync.strEntityName = strEntity;
                    drwTempSync.lngenmOperation = (int)enmOperation.Delete;
                    drwTempSync.lngLocalPrimaryKey = intPKLocal;
                    drwTempSync.lngWebPrimaryKey = intPKWeb;
                    // Portal status is written as Update whether the local status was Insert or
                    // Update.
                    drwTempSync.lngenmPortalRowStatus = (int)enmRowStatus.Update;

                    // A false result here means validation or the DAL refused the row; exceptions
                    // go to the catch below and are rethrown.
                    blnRetVal = objTempSync.SaveRow(drwTempSync, ref intPKRow, ref lstBLLMessages);

                }

            }
            catch (Exception ex)
            {
                throw ex;

            }

            return blnRetVal;
        }

        /// <summary>
        /// Removes sync rows matched on both the web key and the local key, unlike
        /// DeleteTempSyncRow, which uses the sync row's own key. The web key is taken as an int
        /// here.
        /// </summary>
        public bool DeleteRowsByWPKAndLocalPK(int vintWPK, int vintPK)
        {
            bool blnRetVal = true;
            clsDALTempSync objDALTempSync = new clsDALTempSync();

            try
            {
                blnRetVal = objDALTempSync.DeleteByWPKAndLocalPK(vintWPK, vintPK);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        #endregion

    }
}
