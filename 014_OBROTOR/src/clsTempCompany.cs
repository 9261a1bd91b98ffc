/*
 * Business-layer wrapper over DORVAVO.clsDALTempCompany for temp company rows, following the same
 * shape as clsSectionActivity: each call creates its own DAL object, passes the arguments on, and
 * returns the DAL's bool. Inserts and updates must pass clsTempCompanyValidate first, and SaveRow
 * chooses between insert and update from lngPKTempCompany. Write methods come with and without the
 * caller's SqlConnection and SqlTransaction. Exceptions are rethrown and never turned into false.
 */
using DORVAVO.Datasets.Standard;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Stateless: with no fields, each method depends only on its arguments and the objects it
    /// creates.
    /// </summary>
    public class clsTempCompany
    {
        /// <summary>
        /// Loads one row by primary key into the caller's rdtTempCompany; the result is SelectRow's
        /// own bool.
        /// </summary>
        public bool GetTempCompanyRow(int vintPK, ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            // The catch blocks only rethrow, so a failed query surfaces as an exception and never
            // as a false return.
            try
            {
                blnSuccess = rsysTempCompany.SelectRow(vintPK, ref rdtTempCompany);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Reads rows with no key argument into rdtTempCompany; any filtering is up to the DAL's
        /// SelectRows.
        /// </summary>
        public bool GetTempCompanyRows(ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            try
            {
                blnSuccess = rsysTempCompany.SelectRows(ref rdtTempCompany);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes one row by key and reports DeleteRow's result unchanged.
        /// </summary>
        public bool DeleteTempCompanyRow(int vintPK)
        {
            bool blnSuccess = true;

            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            try
            {
                blnSuccess = rsysTempCompany.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// No key or filter is passed, so the DAL's DeleteRows alone decides how many rows go.
        /// </summary>
        public bool DeleteTempCompanyRows()
        {
            bool blnSuccess = true;

            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            try
            {
                blnSuccess = rsysTempCompany.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Insert guarded by clsTempCompanyValidate; rintPKRowJustInserted is written only by the
        /// DAL, so it keeps the caller's value when validation fails.
        /// </summary>
        public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            clsTempCompanyValidate rclsTempCompanyValidate = new clsTempCompanyValidate();
            try
            {
                // Messages from the validator flow back through rlsBLLMessage because it is passed
                // by ref; a false result here skips the DAL entirely.
                if(rclsTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    blnSuccess = rsysTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional insert: rcnn and rtrn go to the DAL unchanged, and commit or rollback
        /// stays with the caller, who can check the returned bool to decide.
        /// </summary>
        public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            clsTempCompanyValidate rclsTempCompanyValidate = new clsTempCompanyValidate();
            try
            {
                // When validation fails, nothing reaches rcnn or rtrn, so this call leaves the
                // caller's transaction unchanged.
                if (rclsTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    blnSuccess = rsysTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Update guarded by the same validator; a rejected row returns false without any database
        /// call.
        /// </summary>
        public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            clsTempCompanyValidate rclsTempCompanyValidate = new clsTempCompanyValidate();
            try
            {
                if (rclsTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    blnSuccess = rsysTempCompany.UpdateRow(vdrTempCompany);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional update; like the insert overload, it only passes rcnn and rtrn through and
        /// never ends the transaction.
        /// </summary>
        public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            clsTempCompanyValidate rclsTempCompanyValidate = new clsTempCompanyValidate();
            try
            {
                if (rclsTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    blnSuccess = rsysTempCompany.UpdateRow(vdrTempCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Upsert keyed on lngPKTempCompany: a value above zero updates the existing row, and zero
        /// or below inserts. For a row with key 7, UpdateRow runs; for key 0, InsertRow runs and
        /// may set rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            try
            {
                // On the update branch rintPKRowJustInserted is not passed to the DAL, so it
                // returns as the caller sent it.
                if (vdrTempCompany.lngPKTempCompany > 0)
                {
                    blnSuccess = rsysTempCompany.UpdateRow(vdrTempCompany);
                }
                else
                {
                    blnSuccess = rsysTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same key rule as the overload above, with both branches using the DAL overloads that
        /// take the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALTempCompany rsysTempCompany = new DORVAVO.clsDALTempCompany();
            try
            {
                // A negative key also falls to InsertRow, since only values strictly above zero
                // select the update path.
                if (vdrTempCompany.lngPKTempCompany > 0)
                {
                    blnSuccess = rsysTempCompany.UpdateRow(vdrTempCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = rsysTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
