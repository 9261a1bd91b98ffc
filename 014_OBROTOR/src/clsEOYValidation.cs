/*
 * Business-layer wrapper for the EOY validation table. Each public method creates a fresh
 * clsDALEOYValidation, forwards its arguments to one matching DAL call and returns the DAL's
 * boolean, rethrowing any exception it catches. Reads and deletes go straight to the DAL: by key,
 * for every row, or by the company foreign key. InsertRow and UpdateRow first run the row through
 * clsEOYValidationValidate, which can add messages to the caller's list, and reach the database
 * only when that check passes. Each write also has an overload that passes a caller-held
 * SqlConnection and SqlTransaction through to the DAL, so several writes can share one transaction
 * that this class never commits or rolls back.
 */
using System;
using System.Collections.Generic;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstEOYValidationTableAdapters;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields, so instances carry no state between calls, and each call builds its own DAL
    /// object.
    /// </summary>
    public class clsEOYValidation
    {
        #region "Get Row by PK"
        /// <summary>
        /// Fills rdtEOYValidation with the row whose key is vintPK through the DAL's SelectRow, and
        /// returns whatever the DAL reports. The table is passed by ref, so the DAL may fill or
        /// replace the caller's instance.
        /// </summary>
        public bool GetEOYValidationRow(int vintPK,
                                  ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.SelectRow(vintPK,
                                                        ref rdtEOYValidation);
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
        /// Loads every row of the table into rdtEOYValidation through SelectRows, with no filter.
        /// </summary>
        public bool GetEOYValidationRows(ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.SelectRows(ref rdtEOYValidation);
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
        /// Deletes the single row keyed by vintPK. No validation or dependency check runs first.
        /// </summary>
        public bool DeleteEOYValidationRow(int vintPK)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.DeleteRow(vintPK);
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
        /// Removes all rows through the DAL's DeleteRows, with no key, filter or prior check.
        /// </summary>
        public bool DeleteEOYValidationRows()
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.DeleteRows();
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
        /// Validation comes first, and any messages the validator adds accumulate in rlsBLLMessage.
        /// On failure the DAL is never called, so rintPKRowJustInserted keeps whatever value the
        /// caller passed in.
        /// </summary>
        public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                              ref int rintPKRowJustInserted,
                          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            // A new validator is built per call, so no validation state carries over between rows.
            clsEOYValidationValidate valEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (valEOYValidation.ValidateEOYValidation(vdrEOYValidation,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALEOYValidation.InsertRow(vdrEOYValidation,
                                                     ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation returns false without throwing, and the reasons are
                    // found only in rlsBLLMessage.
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
        /// Works like the plain InsertRow, except that the DAL insert runs on the caller's
        /// connection and transaction. Nothing here commits, rolls back or closes them, so the
        /// caller decides the outcome of the whole unit of work, including what to do with earlier
        /// writes when this returns false.
        /// </summary>
        public bool InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                              ref int rintPKRowJustInserted,
                          ref List<clsBLLMessage> rlsBLLMessage,
                          ref  System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            clsEOYValidationValidate valEOYValidation = new clsEOYValidationValidate();
            try
            {
                if (valEOYValidation.ValidateEOYValidation(vdrEOYValidation,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALEOYValidation.InsertRow(vdrEOYValidation,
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
        /// Validates the row, then has the DAL update it by its own key. The same validator runs
        /// here as on insert, so one rule set governs both writes.
        /// </summary>
        public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            clsEOYValidationValidate valEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (valEOYValidation.ValidateEOYValidation(vdrEOYValidation,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALEOYValidation.UpdateRow(vdrEOYValidation);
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
        /// Transactional update: the same validation, then the DAL update on the caller's rcnn and
        /// rtrn, which stay open for the caller afterwards.
        /// </summary>
        public bool UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate valEOYValidation = new clsEOYValidationValidate();

            try
            {
                if (valEOYValidation.ValidateEOYValidation(vdrEOYValidation,
                                        ref rlsBLLMessage))
                {
                    blnResult = thisClsDALEOYValidation.UpdateRow(vdrEOYValidation, ref rcnn, ref rtrn);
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
        /// Picks the write by key: a lngPKEOYValidation of 42 updates row 42, while 0 or any
        /// negative value inserts and hands rintPKRowJustInserted to the DAL by ref. This method
        /// calls the DAL directly rather than InsertRow or UpdateRow, so clsEOYValidationValidate
        /// does not run and rlsBLLMessage is not touched.
        /// </summary>
        public bool SaveRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                if (vdrEOYValidation.lngPKEOYValidation > 0)
                {
                    blnResult = thisClsDALEOYValidation.UpdateRow(vdrEOYValidation);
                }
                else
                {
                    blnResult = thisClsDALEOYValidation.InsertRow(vdrEOYValidation,
                                                     ref rintPKRowJustInserted);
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
        /// Transactional form of SaveRow, with the same key rule and the same direct DAL calls
        /// without validation. On the update path rintPKRowJustInserted is not passed on, so it
        /// keeps its incoming value.
        /// </summary>
        public bool SaveRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn,
                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                if (vdrEOYValidation.lngPKEOYValidation > 0)
                {
                    blnResult = thisClsDALEOYValidation.UpdateRow(vdrEOYValidation, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = thisClsDALEOYValidation.InsertRow(vdrEOYValidation,
                                                     ref rintPKRowJustInserted,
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
        #region "Get Row by FK"
        /// <summary>
        /// Fills rdtEOYValidation with the rows whose company foreign key equals vintFK, using
        /// SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                                 ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.SelectByFKCompany(vintFK,
                                                         ref rdtEOYValidation);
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
        #region "Delete by FK"
        /// <summary>
        /// Deletes, in one DAL call, the rows tied to company key vintFK, with no validation
        /// beforehand.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnResult = true;

            clsDALEOYValidation thisClsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnResult = thisClsDALEOYValidation.DeleteByFKCompany(vintFK);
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
