/*
 * Forms the business layer for temp QPortal update rows: each method builds a new
 * clsDALTempQPortalUpdate, forwards its arguments and returns the DAL's bool, keeping no state
 * between calls. InsertRow and UpdateRow call the DAL only after clsTempQPortalUpdateValidate
 * accepts the row. SaveRow picks update or insert from lngPKTempQPortalUpdate and goes to the DAL
 * without calling the validator. Overloads with a SqlConnection and SqlTransaction forward them by
 * reference, and this class neither opens nor ends the transaction. Every catch rethrows, so
 * errors surface as exceptions rather than as false.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempQPortalUpdate
    {
        #region Select methods

        /// <summary>
        /// Fetches one row by key into the caller's table. Because the table is passed by ref, the
        /// DAL may fill it in place or replace it, and the caller sees the result either way.
        /// </summary>
        public bool GetTempQPortalUpdateRow(int vintPK, ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            try
            {
                blnRtn = objDALTempQPortalUpdate.SelectRow(vintPK, ref rdtTempQPortalUpdate);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Keyless variant: only the table reference goes to SelectRows.
        /// </summary>
        public bool GetTempQPortalUpdateRows(ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            try
            {
                blnRtn = objDALTempQPortalUpdate.SelectRows(ref rdtTempQPortalUpdate);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Delete methods

        /// <summary>
        /// vintPK goes to DeleteRow unchanged, including 0 or a negative value, and the DAL's bool
        /// is returned.
        /// </summary>
        public bool DeleteTempQPortalUpdateRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            try
            {
                blnRtn = objDALTempQPortalUpdate.DeleteRow(vintPK);
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Passes no key or filter to DeleteRows, so the DAL alone decides which rows go.
        /// </summary>
        public bool DeleteTempQPortalUpdateRows()
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            try
            {
                blnRtn = objDALTempQPortalUpdate.DeleteRows();
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Update Methods

        /// <summary>
        /// Validate-then-update path: a false result from ValidateTempQPortalUpdate returns false
        /// without calling the DAL. A true result returns whatever the DAL's UpdateRow reports.
        /// </summary>
        public bool UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                // The validator gets the caller's own list reference, so any messages it adds are
                // there for the caller after return.
                if (objTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    blnRtn = objDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional update: it uses the same validation gate and forwards rcnn and rtrn by
        /// ref. Nothing here commits or rolls back, so the transaction's outcome rests with the
        /// caller and the DAL.
        /// </summary>
        public bool UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                if (objTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    blnRtn = objDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Insert methods

        /// <summary>
        /// Validate-then-insert path. When validation fails, the DAL is skipped, false is returned
        /// and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                if (objTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    // The key variable is passed by ref, so any value the DAL writes into it
                    // reaches the caller directly.
                    blnRtn = objDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional insert: it uses the same validation gate, and the DAL receives the key
        /// variable plus the caller's connection and transaction, all by ref.
        /// </summary>
        public bool InsertRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                if (objTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    blnRtn = objDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

        #region Insert/Update

        /// <summary>
        /// Chooses update or insert from the row's key and calls the DAL directly, so no validator
        /// messages are added to rlsBLLMessage on this path.
        /// </summary>
        public bool SaveRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                // A key above zero is treated as an existing row: key 15 goes to UpdateRow, while
                // 0 or -3 goes to InsertRow. On the update branch rintPKRowJustInserted is left as
                // passed in.
                if (vdrTempQPortalUpdate.lngPKTempQPortalUpdate > 0)
                {                    
                    blnRtn = objDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate);
                }
                else
                {
                    blnRtn = objDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional SaveRow using the same key test. Either branch gets the caller's
        /// connection and transaction by ref.
        /// </summary>
        public bool SaveRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempQPortalUpdate objDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate objTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();
            try
            {
                // Example: key 8 leads to the transactional update; key 0 leads to the
                // transactional insert, the only branch that also receives rintPKRowJustInserted.
                if (vdrTempQPortalUpdate.lngPKTempQPortalUpdate > 0)
                {
                    blnRtn = objDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        #endregion

    }
}
