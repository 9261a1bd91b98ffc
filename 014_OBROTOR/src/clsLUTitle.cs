/*
 * Business-layer wrapper for the title lookup table. Each method makes its own clsDALLUTitle,
 * forwards to one DAL call and returns its boolean, rethrowing any exception. GetPKFromTitleName
 * turns a title string into its key by loading the matching rows into the caller's table and
 * reading the first one. Inserts and updates pass through clsLUTitleValidate before touching the
 * database, and SaveRow routes through those same methods rather than calling the DAL. Overloads
 * that take a SqlConnection and SqlTransaction hand them to the DAL, so writes can join a
 * transaction that the caller owns and ends.
 */
using System;
using System.Collections.Generic;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstLUTitleTableAdapters;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields, so one instance can be reused or a new one made per call.
    /// </summary>
    public class clsLUTitle
    {
        #region "Get Row by PK"
        /// <summary>
        /// On success, writes the first loaded row's lngPKLUTitle into rlngPKLUTitle. This relies
        /// on a true result from SelectPKFromTitle meaning the table holds at least one row;
        /// otherwise Rows[0] throws. On false, rlngPKLUTitle keeps its incoming value, while
        /// rdtLUTitle still holds whatever the DAL loaded.
        /// </summary>
        public bool GetPKFromTitleName(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle,
                                           string vstrTitle,
                                       ref int rlngPKLUTitle)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            try
            {
                blnResult = thisClsDALLUTitle.SelectPKFromTitle(ref rdtLUTitle,
                                                                vstrTitle);
                if (blnResult)
                {
                    // If several titles match, only the first row's key is used.
                    dstLUTitle.tblLUTitleRow mdrLUTitle = (dstLUTitle.tblLUTitleRow)rdtLUTitle.Rows[0];
                    rlngPKLUTitle = mdrLUTitle.lngPKLUTitle;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                // Exceptions propagate to the caller, so false is returned only when the DAL or
                // validation reports failure.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Loads the title row with key vintPK into rdtLUTitle through SelectRow.
        /// </summary>
        public bool GetLUTitleRow(int vintPK,
                                  ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            try
            {
                blnResult = thisClsDALLUTitle.SelectRow(vintPK,
                                                        ref rdtLUTitle);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Loads every title row, unfiltered.
        /// </summary>
        public bool GetLUTitleRows(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            try
            {
                blnResult = thisClsDALLUTitle.SelectRows(ref rdtLUTitle);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion
        #region "Delete by PK"
        /// <summary>
        /// Deletes one title by key, without validation.
        /// </summary>
        public bool DeleteLUTitleRow(int vintPK)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            try
            {
                blnResult = thisClsDALLUTitle.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Deletes all titles in one DAL call, with no filter or check.
        /// </summary>
        public bool DeleteLUTitleRows()
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            try
            {
                blnResult = thisClsDALLUTitle.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion
        #region "Save & Insert & Update Rows"
        /// <summary>
        /// Validates first. On failure the DAL is not called, false is returned without an
        /// exception, and the reasons are in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
                              ref int rintPKRowJustInserted,
                          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            clsLUTitleValidate valLUTitle = new clsLUTitleValidate();

            try
            {
                if (valLUTitle.ValidateLUTitle(vdrLUTitle,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALLUTitle.InsertRow(vdrLUTitle,
                                                     ref rintPKRowJustInserted);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Transactional insert: the same validation, then the DAL insert on rcnn and rtrn, which
        /// this method neither commits nor closes.
        /// </summary>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
                              ref int rintPKRowJustInserted,
                          ref List<clsBLLMessage> rlsBLLMessage,
                          ref  System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            clsLUTitleValidate valLUTitle = new clsLUTitleValidate();
            try
            {
                if (valLUTitle.ValidateLUTitle(vdrLUTitle,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALLUTitle.InsertRow(vdrLUTitle,
                                                     ref rintPKRowJustInserted,
                                             ref rcnn,
                                             ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Validates, then updates the title by its key. Messages from a failed check accumulate in
        /// the caller's list alongside any already there.
        /// </summary>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();

            clsLUTitleValidate valLUTitle = new clsLUTitleValidate();

            try
            {
                if (valLUTitle.ValidateLUTitle(vdrLUTitle,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALLUTitle.UpdateRow(vdrLUTitle);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Transactional update with the same validation gate, run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALLUTitle thisClsDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate valLUTitle = new clsLUTitleValidate();

            try
            {
                if (valLUTitle.ValidateLUTitle(vdrLUTitle,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALLUTitle.UpdateRow(vdrLUTitle, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Chooses between update and insert by looking at the row's key. Both paths go through
        /// UpdateRow or InsertRow, so the row is validated and any messages go to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // A key of 5 goes to UpdateRow, while 0 or -1 goes to InsertRow. Only the insert
                // path passes rintPKRowJustInserted on; the update path leaves it unchanged.
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnResult = UpdateRow(vdrLUTitle, ref rlsBLLMessage);
                }
                else
                {
                    blnResult = InsertRow(vdrLUTitle,
                                                     ref rintPKRowJustInserted,
                                                     ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Transactional form of SaveRow, with the same key rule: a key above zero updates and any
        /// other key inserts. The row is validated here too.
        /// </summary>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn,
                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            try
            {
                // Same routing with the transaction passed on. A validation failure returns false
                // and leaves the transaction open for the caller to roll back or continue.
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnResult = UpdateRow(vdrLUTitle, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = InsertRow(vdrLUTitle,
                                                     ref rintPKRowJustInserted,
                                                     ref rlsBLLMessage,
                                                     ref rcnn,
                                                     ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion
    }
}
