/*
 * Business-layer wrapper around the activity detail data access class: each method creates its own
 * clsDALActivityDetail, forwards the call, returns the DAL's bool and rethrows any exception it
 * catches. Insert and update pass the row through clsActivityDetailValidate first and reach the
 * DAL only when the validator approves, while SaveRow picks insert or update from the primary key
 * without validating. Overloads with a SqlConnection and SqlTransaction hand both to the DAL, so
 * the write joins the caller's transaction. SaveActivityDetail uses these methods to keep an
 * activity's progress history, closing the open line and, for InProgress, opening a new one.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DraleRix;
using DraleRix.Generic;
using DraleRix.Generic.Constants;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.WorkManagement;

namespace OBROTOR
{
    public class clsActivityDetail
    {
        /// <summary>
        /// Delegates to the DAL's SelectRow to fill the caller's table with the row keyed by
        /// vintPK; a database or other error reaches the caller as an exception, not as false.
        /// </summary>
        public bool GetActivityDetailRow(int vintPK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.SelectRow(vintPK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads all activity detail rows through SelectRows, with no filter applied.
        /// </summary>
        public bool GetActivityDetailRows(ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.SelectRows(ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK; the result for a key that does not exist is whatever
        /// the DAL's DeleteRow returns.
        /// </summary>
        public bool DeleteActivityDetailRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes all activity detail rows through DeleteRows, with no filter or validation in
        /// between.
        /// </summary>
        public bool DeleteActivityDetailRows()
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validation gates the insert: the validator writes its messages into rlsBLLError, and
        /// only a row it accepts goes to the DAL, which writes the new key into
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate objActivityDetailValidate = new clsActivityDetailValidate();

            try
            {
                if (objActivityDetailValidate.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = objDALActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false without touching the database, so
                    // rintPKRowJustInserted keeps the value the caller passed in.
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert path, but the DAL runs on the caller's connection and
        /// transaction, which this method neither commits nor rolls back, so the insert stands or
        /// falls with the caller's transaction.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate objActivityDetailValidate = new clsActivityDetailValidate();

            try
            {
                if (objActivityDetailValidate.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = objDALActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Sends the row to the DAL's UpdateRow only after the validator accepts it; a rejected row
        /// returns false, with its reasons in rlsBLLError.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate objActivityDetailValidate = new clsActivityDetailValidate();

            try
            {
                if (objActivityDetailValidate.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = objDALActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional UpdateRow: the same validation runs, then the update uses rcnn and rtrn as
        /// given.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate objActivityDetailValidate = new clsActivityDetailValidate();

            try
            {
                if (objActivityDetailValidate.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = objDALActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses the write from the primary key: a value above zero is updated, and anything else
        /// is inserted, with the new key returned in rintPKRowJustInserted. For example, a key of
        /// 15 updates record 15, while 0 or a negative value inserts. Unlike InsertRow and
        /// UpdateRow, no validator runs here, so rlsBLLError is left as passed.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool objReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    objReturn = objDALActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    objReturn = objDALActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                objReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                objReturn = false;
                throw ex;
            }

            return objReturn;
        }

        /// <summary>
        /// Same key-based choice as the SaveRow above, with both branches running on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool objReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    objReturn = objDALActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    objReturn = objDALActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                objReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                objReturn = false;
                throw ex;
            }

            return objReturn;
        }

        /// <summary>
        /// Fills the table with the rows whose assigned-to foreign key equals vintFK, using the
        /// DAL's SelectByFKAssignedTo.
        /// </summary>
        public bool GetRowsByFKAssignedTo(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.SelectByFKAssignedTo(vintFK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads one activity's history rows through SelectByFKActivity; SaveActivityDetail reads
        /// them to find the line that is still open.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            clsDALActivityDetail objDALActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = objDALActivityDetail.SelectByFKActivity(vintFK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Records a progress change as history lines: it first ends the activity's open line, if
        /// one exists, and then, only when the new progress is InProgress, saves a new open line
        /// assigned to vintPKAssignedTo. Messages collect in a local list and the new key in a
        /// local int, so the caller gets neither, only the bool of the last step that ran.
        /// </summary>
        public bool SaveActivityDetail(Enums.ActivityProgress venmNewActivityProgress, int vintPKActivity, int vintPKAssignedTo)
        {
            bool blnsave = true;
            int intPKInserted = 0;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            int intPKActivity = 0;
            dstActivityDetail.tblActivityDetailDataTable dtActivityDetail = new dstActivityDetail.tblActivityDetailDataTable();
            dstActivityDetail.tblActivityDetailRow drActivityDetail = (dstActivityDetail.tblActivityDetailRow)dtActivityDetail.NewRow();
            clsActivityDetail objActivityDetail = new clsActivityDetail();

            try
            {
                intPKActivity = vintPKActivity;

                // If loading the activity's rows fails, the closing step is skipped, but a new
                // line is still created for InProgress.
                blnsave = objActivityDetail.GetRowsByFKActivity(intPKActivity, ref dtActivityDetail);

                //if the current history line is not ended, end it
                if (blnsave)
                {
                    // A row counts as open when its end is at or before the default column value,
                    // since new lines get no end date. FirstOrDefault closes only the first such
                    // row, and null means nothing is open.
                    drActivityDetail = dtActivityDetail.FirstOrDefault(d => d.dtmEnd <= (DateTime)clsDefaultColumnValues.dtm_DEFAULT_VALUE);

                    if (drActivityDetail != null)
                    {
                        drActivityDetail.dtmEnd = System.DateTime.Now;

                        // This goes through the validating UpdateRow, so a row the validator
                        // rejects stays open. On the InProgress path its result is overwritten by
                        // the save below.
                        blnsave = objActivityDetail.UpdateRow(drActivityDetail, ref lsBLLMessage);
                    }
                }

                //create new history line for the new Activity progress
                if (venmNewActivityProgress == Enums.ActivityProgress.InProgress)
                {
                    // Any progress other than InProgress stops after closing the current line; for
                    // InProgress a fresh typed row is built from the same table.
                    drActivityDetail = (dstActivityDetail.tblActivityDetailRow)dtActivityDetail.NewRow();

                    drActivityDetail.dtmCreated = System.DateTime.Now;
                    drActivityDetail.dtmStart = System.DateTime.Now;
                    //drActivityDetail.dtmEnd not specified because not yet known
                    drActivityDetail.lngFKActivity = vintPKActivity;
                    drActivityDetail.lngFKAssignedTo = vintPKAssignedTo;
                    drActivityDetail.lngenmProgress = (int)venmNewActivityProgress;

                    // SaveRow writes the row without validation and inserts it unless its key is
                    // above zero; the key it reports in intPKInserted is not passed back.
                    blnsave = objActivityDetail.SaveRow(drActivityDetail, ref intPKInserted, ref lsBLLMessage);
                }
            }
            catch (Exception ex) { throw ex; }

            // On the InProgress path this is the new line's save result; on other paths it comes
            // from the load or the close.
            return blnsave;
        }
    }
}
