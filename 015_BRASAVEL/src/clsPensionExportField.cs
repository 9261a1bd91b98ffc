/*
 * Wraps clsDALPensionExportField for pension-export-field rows. Each method creates its own DAL
 * object, forwards the key, data table or row, and returns the DAL's bool. InsertRow and UpdateRow
 * first run clsPensionExportFieldValidate and reach the DAL only when it returns true, while
 * SaveRow picks update or insert from the row's key and calls the DAL directly. Overloads taking
 * rcnn and rtrn hand the caller's connection and transaction to the DAL, and these methods neither
 * commit nor roll it back. No state is kept between calls, and caught exceptions are rethrown, so
 * false means a validator or DAL refusal.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so one instance can serve any number of calls; each call builds its own DAL
    /// and validator objects.
    /// </summary>
    public class clsPensionExportField
    {
        #region  SelectRow Method

        /// <summary>
        /// Asks the DAL's SelectRow for the row keyed by vintPK, passing the table by ref so the
        /// DAL can fill or replace it; the result is the DAL's bool, or an exception.
        /// </summary>
        public bool GetPensionExportFieldRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {
                blnResult = objDALPensionExportField.SelectRow(vintPK, ref rdtPensionExportField);
            }
            catch (SqlException exc)
            {
                // A SQL failure leaves the method through the rethrow below, so callers must catch
                // SqlException rather than test for false.
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion SelectRow Method

        #region SelectRows Method
        /// <summary>
        /// Loads rows through the DAL's SelectRows with no key or filter argument; what the table
        /// holds afterward is decided by the DAL.
        /// </summary>
        public bool GetPensionExportFieldRows(ref DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {
                blnResult = objDALPensionExportField.SelectRows(ref rdtPensionExportField);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion SelectRows Method

        #region DeleteRow Method

        /// <summary>
        /// Deletes by key vintPK; whether a key that matches nothing yields true or false is
        /// decided by the DAL's DeleteRow, whose bool is returned as is.
        /// </summary>
        public bool DeletePensionExportFieldRow(int vintPK)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {
                blnResult = objDALPensionExportField.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion DeleteRow Method

        #region DeleteRows Method

        /// <summary>
        /// Takes no key or filter and calls the DAL's DeleteRows, so any limit on scope lives in
        /// the DAL; no validation runs first.
        /// </summary>
        public bool DeletePensionExportFieldRows()
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {
                blnResult = objDALPensionExportField.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion DeleteRows Method

        #region InsertRow Method

        /// <summary>
        /// Validates, then inserts without a caller transaction. rintPKRowJustInserted is handed on
        /// by ref so the DAL's InsertRow can write the new key into the caller's variable, and
        /// rlsBLLMessage goes to the validator by ref so it can add messages.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            clsPensionExportFieldValidate objPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                // The validator must return true before the DAL is touched; on false nothing is
                // written and rintPKRowJustInserted keeps the value the caller passed in.
                if (objPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
                else
                {
                    // A false result with no exception lets a caller tell a validation refusal
                    // apart from a database error, which arrives as a thrown SqlException.
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same validation gate as the overload above, but the insert runs on rcnn and rtrn; this
        /// method neither commits nor rolls back, so ending the transaction stays with the caller.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            clsPensionExportFieldValidate objPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn are passed by ref, so the DAL receives the caller's own
                    // variables and could reassign them.
                    blnResult = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion InsertRow Method

        #region UpdateRow Method

        /// <summary>
        /// Validates the row and sends it to the DAL's UpdateRow only if the validator returns
        /// true; the row is the only data passed, so the key the update targets comes from the row.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            clsPensionExportFieldValidate objPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionExportField.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the same validation, then the update through rcnn and
        /// rtrn; this method does not commit or roll back rtrn.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            clsPensionExportFieldValidate objPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                if (objPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion UpdateRow Method

        #region SaveRow Method
        /// <summary>
        /// Picks update or insert from lngPKPensionExportField and calls the DAL directly, without
        /// clsPensionExportFieldValidate, so rlsBLLMessage is neither read nor changed.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {              
                    //if the PK is greater than 0 then we have an existing record otherwise we have a new one.
                    if (vdrPensionExportField.lngPKPensionExportField > 0)
                    {
                        // Example: lngPKPensionExportField 42 is above 0, so the DAL updates the
                        // stored row, and rintPKRowJustInserted is neither passed nor changed.
                        blnResult = objDALPensionExportField.UpdateRow(vdrPensionExportField);
                    }
                    else
                    {
                        // Keys of 0 or below fall here, such as 0 for a row not yet stored; the
                        // DAL's InsertRow gets rintPKRowJustInserted by ref so it can write the
                        // new key.
                        blnResult = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                    }
             
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same update-or-insert choice as the overload above, run on the caller's rcnn and rtrn
        /// and again without validation; commit or rollback is left to the caller.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionExportField objDALPensionExportField = new DORVAVO.clsDALPensionExportField();

            try
            {
                
                    //if the PK is greater than 0 then we have an existing record otherwise we have a new one.
                    if (vdrPensionExportField.lngPKPensionExportField > 0)
                    {
                        // Example: a key of 7 takes this branch, and the update goes through the
                        // caller's connection and transaction.
                        blnResult = objDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                    }
                    else
                    {
                        // A key of 0 or below inserts through the same connection and transaction,
                        // with rintPKRowJustInserted passed by ref so the DAL can write the new
                        // key.
                        blnResult = objDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                    }
                
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion SaveRow Method

    }
}
