/*
 * Business-layer wrapper over clsDALTempBulkPayment. Every method builds a new data-access object,
 * forwards its arguments and returns that object's bool, keeping no state between calls. Reads
 * fill a typed DataTable passed by ref, and deletes take a primary key or none. InsertRow and
 * UpdateRow run clsTempBulkPaymentValidate first and stop with false if it rejects the row.
 * SaveRow skips validation and chooses insert or update from lngPKTempBulkPayment. Overloads with
 * SqlConnection and SqlTransaction let the write take part in a transaction the caller opened and
 * must finish.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    /// <summary>
    /// Unlike the report wrapper, it offers no foreign-key lookups or deletes, only key-based and
    /// whole-table operations.
    /// </summary>
    public class clsTempBulkPayment
    {
        #region Select Commands
        /// <summary>
        /// Fetches the row with primary key vintPK into the by-ref table through SelectRow and
        /// returns that call's flag unchanged.
        /// </summary>
        public bool GetTempBulkPaymentRow(int vintPK, ref dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
        {
            bool blnRead = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();

            try
            {
                blnRead = cDALTempBulkPayment.SelectRow(vintPK, ref rdtTempBulkPayment);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }



            return blnRead;

        }

        /// <summary>
        /// Reads without a key; the rows placed in rdtTempBulkPayment are whatever SelectRows
        /// returns.
        /// </summary>
        public bool GetTempBulkPaymentRows(ref dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
        {
            bool blnRead = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();

            try
            {
                blnRead = cDALTempBulkPayment.SelectRows(ref rdtTempBulkPayment);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }
            return blnRead;
        }
        #endregion

        #region Delete Commands
        /// <summary>
        /// Removes one row by primary key. A non-positive or unknown vintPK is not rejected here
        /// and goes to DeleteRow as given.
        /// </summary>
        public bool DeleteTempBulkPaymentRow(int vintPK)
        {
            bool blnDeleted = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();
            
            try
            {
                blnDeleted = cDALTempBulkPayment.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }


            return blnDeleted;
        }

        /// <summary>
        /// Takes no argument at all, so the data layer alone decides which rows are removed.
        /// </summary>
        public bool DeleteTempBulkPaymentRows()
        {
            bool blnDeleted = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();

            try
            {
                blnDeleted = cDALTempBulkPayment.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        #endregion

        #region Insert Commands
        /// <summary>
        /// The row reaches the data layer's InsertRow only after ValidateTempBulkPayment returns
        /// true. On rejection the result is false and rintPKRowJustInserted keeps the value the
        /// caller passed.
        /// </summary>
        public bool InsertRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnUpdated = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate cTempBulkPaymentValidate = new clsTempBulkPaymentValidate();

            try
            {

                // The message list is shared by ref with the validator, so anything it records is
                // visible to the caller afterwards.
                if (cTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;

        }

        /// <summary>
        /// Same gate as the plain insert, with rcnn and rtrn forwarded by ref. Committing, rolling
        /// back and closing stay with the caller, including after a false result or an exception.
        /// </summary>
        public bool InsertRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnUpdated = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate cTempBulkPaymentValidate = new clsTempBulkPaymentValidate();

            try
            {

                if (cTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;

        }
        #endregion

        #region Update Commands
        /// <summary>
        /// Validates, then hands the row to UpdateRow. A failed validation returns false and the
        /// database is never called.
        /// </summary>
        public bool UpdateRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnUpdated = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate cTempBulkPaymentValidate = new clsTempBulkPaymentValidate();

            try
            {

                if (cTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALTempBulkPayment.UpdateRow(vdrTempBulkPayment);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;
        }

        /// <summary>
        /// Transactional update. The validator runs outside the transaction, and only the
        /// data-layer write uses rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnUpdated = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();
            clsTempBulkPaymentValidate cTempBulkPaymentValidate = new clsTempBulkPaymentValidate();

            try
            {

                if (cTempBulkPaymentValidate.ValidateTempBulkPayment(vdrTempBulkPayment, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALTempBulkPayment.UpdateRow(vdrTempBulkPayment, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;
        }
        #endregion

        #region Save Commands
        /// <summary>
        /// Routes on lngPKTempBulkPayment: above zero calls UpdateRow, and zero or below calls
        /// InsertRow. For example, key 7 updates and leaves rintPKRowJustInserted alone, while key
        /// 0 inserts and lets the data layer fill it. No validator is called, so rlsBLLMessage is
        /// never read or written.
        /// </summary>
        public bool SaveRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSaved = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();

            try
            {

                if (vdrTempBulkPayment.lngPKTempBulkPayment > 0)
                {
                    blnSaved = cDALTempBulkPayment.UpdateRow(vdrTempBulkPayment);
                }
                else
                {
                    blnSaved = cDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException ex)
            {
                blnSaved = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSaved = false;
                throw ex;
            }

            return blnSaved;
        }

        /// <summary>
        /// Transactional SaveRow. It applies the same key test, and whichever branch runs receives
        /// rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSaved = true;
            clsDALTempBulkPayment cDALTempBulkPayment = new clsDALTempBulkPayment();

            try
            {

                if (vdrTempBulkPayment.lngPKTempBulkPayment > 0)
                {
                    blnSaved = cDALTempBulkPayment.UpdateRow(vdrTempBulkPayment, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSaved = cDALTempBulkPayment.InsertRow(vdrTempBulkPayment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException ex)
            {
                blnSaved = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSaved = false;
                throw ex;
            }

            return blnSaved;
        }

        #endregion

    }
}
