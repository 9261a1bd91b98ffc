/*
 * Keeps an activity's progress history as detail rows with start and end times, and wraps
 * clsDALActivityDetail calls to read, delete and write those rows. SaveActivityDetail ties them
 * together. It loads the activity's rows, ends the first open one through the validating
 * UpdateRow, and for In_Progress opens a new row through SaveRow. InsertRow and UpdateRow run
 * clsActivityDetailValidate before calling the DAL, while SaveRow skips validation and picks
 * insert or update from the key. Each method creates its own DAL object, and the overloads that
 * take a connection and transaction pass them on to the DAL.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.WorkManagement.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so each method works only from its arguments and the objects it creates
    /// during the call.
    /// </summary>
    public class clsActivityDetail
    {
        /// <summary>
        /// Ends the activity's open detail row and, only when the new progress is In_Progress,
        /// opens a fresh row for the assignee; any other progress value just ends the open row. The
        /// returned flag comes from the last call that ran, so a failed close is not reported if
        /// the insert after it succeeds.
        /// </summary>
        public bool SaveActivityDetail(ActivityProgress venmNewActivityProgress, int vintPKActivity, int vintPKAssignedTo)
        {
            bool isSuccess = true;
            int intPK = 0;
            int intPKNew = 0;
            List<clsBLLMessage> lsBLLError = new List<clsBLLMessage>();
            dstActivityDetail.tblActivityDetailDataTable dtActivityDetail = new dstActivityDetail.tblActivityDetailDataTable();
            dstActivityDetail.tblActivityDetailRow drActivityDetail = (dstActivityDetail.tblActivityDetailRow)dtActivityDetail.NewRow();
            // A second instance of this class; because the class holds no state, it behaves the
            // same as the current one.
            clsActivityDetail blllActivityDetail = new clsActivityDetail();

            try
            {
                intPK = vintPKActivity;
                // Fills dtActivityDetail with the activity's detail rows. If this returns false,
                // the close step is skipped, but the In_Progress step below still runs.
                isSuccess = blllActivityDetail.GetRowsByFKActivity(intPK, ref dtActivityDetail);

                if (isSuccess)
                {
                    // Close off previous status
                    drActivityDetail = dtActivityDetail.AsEnumerable().Where(d => d.dtmEnd <= clsDefaultColumnValues.dtm_DEFAULT_VALUE).FirstOrDefault();
                    // The row picked is the first one whose dtmEnd is at or before the default
                    // column value. Only that one row is ended. If no row matches, nothing is
                    // updated and isSuccess keeps the load result.
                    if (drActivityDetail != null)
                    {
                        drActivityDetail.dtmEnd = DateTime.Now;
                        // This update goes through UpdateRow, so the row is validated first. Any
                        // messages go into lsBLLError, which is local and is not handed back to
                        // the caller.
                        isSuccess = blllActivityDetail.UpdateRow(drActivityDetail, ref lsBLLError);
                    }
                }

                // This check ignores isSuccess, so a new row is opened even if the load or the
                // close failed.
                if (venmNewActivityProgress == ActivityProgress.In_Progress)
                {
                    // Create new status
                    drActivityDetail = (dstActivityDetail.tblActivityDetailRow)dtActivityDetail.NewRow();
                    // The created and start times both take the current time; dtmEnd is not set
                    // here.
                    drActivityDetail.dtmCreated = DateTime.Now;
                    drActivityDetail.dtmStart = DateTime.Now;
                    drActivityDetail.lngFKActivity = vintPKActivity;
                    drActivityDetail.lngFKAssignedTo = vintPKAssignedTo;
                    // Progress is stored as the integer value of the enum.
                    drActivityDetail.lngenmProgress = (int)venmNewActivityProgress;
                    // SaveRow writes without validation and chooses insert or update from
                    // lngPKActivityDetail. intPKNew only receives the key on the insert path, and
                    // it is not returned from this method.
                    isSuccess = blllActivityDetail.SaveRow(drActivityDetail, ref intPKNew, ref lsBLLError);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return isSuccess;
        }

        #region Select Methods
        /// <summary>
        /// Loads the row with key vintPK into the caller's table. The flag is whatever the DAL
        /// returns, and exceptions propagate rather than turning into false.
        /// </summary>
        public bool GetActivityDetailRow(int vintPK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                int intPK = vintPK;
                isSuccess = dalActivityDetail.SelectRow(intPK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Keyless form of GetActivityDetailRow: whatever the DAL's SelectRows returns fills the
        /// caller's table.
        /// </summary>
        public bool GetActivityDetailRows(ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                isSuccess = dalActivityDetail.SelectRows(ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion

        #region Delete Methods
        /// <summary>
        /// Deletes by primary key through the DAL and returns the DAL's flag unchanged.
        /// </summary>
        public bool DeleteActivityDetailRow(int vintPK)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                int intPK = vintPK;
                isSuccess = dalActivityDetail.DeleteRow(intPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Takes no key or filter, so the DAL's DeleteRows alone decides which rows are removed.
        /// </summary>
        public bool DeleteActivityDetailRows()
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                isSuccess = dalActivityDetail.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion

        #region Insert, Update, Save Methods
        /// <summary>
        /// Validation runs first. If it fails, the DAL is not called, false is returned and the
        /// reasons are in rlsBLLError. If it passes, rintPKRowJustInserted receives whatever the
        /// DAL insert writes back.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate vldActivityDetail = new clsActivityDetailValidate();

            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    isSuccess = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
                else
                {
                    isSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Same steps as the plain InsertRow, except that the caller's connection and transaction
        /// are passed on to the DAL insert.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate vldActivityDetail = new clsActivityDetailValidate();

            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    isSuccess = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    isSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Validates first and then updates through the DAL. A failed check returns false without
        /// any database call.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate vldActivityDetail = new clsActivityDetailValidate();

            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    isSuccess = dalActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    isSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: it validates in the same way and hands rcnn and rtrn to
        /// the DAL update.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();
            clsActivityDetailValidate vldActivityDetail = new clsActivityDetailValidate();

            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    isSuccess = dalActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    isSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Picks the write from the key. For example, a lngPKActivityDetail of 57 updates row 57,
        /// while 0 or a negative key inserts. Unlike InsertRow and UpdateRow, no validation runs
        /// here and rlsBLLError is never touched.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    isSuccess = dalActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    isSuccess = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Transactional form of SaveRow, with the same key test above zero and no validation.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    isSuccess = dalActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    isSuccess = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion

        #region GetBy Methods
        /// <summary>
        /// Fills the caller's table with the detail rows whose lngFKAssignedTo matches vintFK.
        /// </summary>
        public bool GetRowsByFKAssignedTo(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                int intFK = vintFK;
                isSuccess = dalActivityDetail.SelectByFKAssignedTo(intFK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }

        /// <summary>
        /// Fills the caller's table with one activity's detail rows; SaveActivityDetail uses this
        /// to find the open row.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool isSuccess = true;
            clsDALActivityDetail dalActivityDetail = new clsDALActivityDetail();

            try
            {
                int intFK = vintFK;
                isSuccess = dalActivityDetail.SelectByFKActivity(intFK, ref rdtActivityDetail);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                isSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccess = false;
                throw ex;
            }
            return isSuccess;
        }
        #endregion
    }
}
