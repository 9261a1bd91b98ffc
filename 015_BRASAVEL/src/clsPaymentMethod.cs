/*
 * Business-layer access to payment method rows. Each public method creates its own
 * clsDALPaymentMethod, and also a clsPaymentMethodValidate where it writes. It forwards one
 * request, returns the data layer's flag and rethrows any exception. Insert and update validate
 * first and return false without touching the database when validation fails. SaveRow picks
 * between this class's own InsertRow and UpdateRow by the primary key, so both save paths go
 * through validation. The overloads taking rcnn and rtrn pass them down by ref so the work joins
 * the caller's transaction.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPaymentMethod
    {
        /// <summary>
        /// Overwrites four columns with fixed starting values: lngFKInvoice and lngenmPaymentMethod
        /// become 0, strNotes becomes an empty string, and dtmPaymentDate becomes the shared
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE. lngPKPaymentMethod is not touched, so
        /// SaveRow's insert-or-update choice still depends on the key the row already holds.
        /// </summary>
        public bool SetRowDefaults(ref dstPaymentMethod.tblPaymentMethodRow rdrPaymentMethod)
        {
            bool blnSuccessful = true;
            // Returns true whenever the four assignments complete; this method cannot return false
            // without an exception, which is rethrown.
            try
            {
rdrPaymentMethod.lngFKInvoice = 0;
rdrPaymentMethod.dtmPaymentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
rdrPaymentMethod.lngenmPaymentMethod = 0;
rdrPaymentMethod.strNotes = "";
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Passes vintPK and rdtPaymentMethod, the latter by ref, to SelectRow, so the caller's
        /// table receives what the data layer loads. The flag returned is SelectRow's.
        /// </summary>
        public bool GetPaymentMethodRow(int vintPK,
                    ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            // The catch blocks rethrow, so database errors surface as exceptions; false comes only
            // from the data-access call itself.
            try
            {
                blnSuccessful = objDALPaymentMethod.SelectRow(vintPK,
                    ref rdtPaymentMethod);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Forwards rdtPaymentMethod to SelectRows with no key or filter and returns that call's
        /// flag unchanged.
        /// </summary>
        public bool GetPaymentMethodRows(
                    ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.SelectRows(
                    ref rdtPaymentMethod);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Deletes by the row's own key vintPK through DeleteRow and returns its flag.
        /// </summary>
        public bool DeletePaymentMethodRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod =
                new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Takes no key or filter and forwards to DeleteRows, returning its flag.
        /// </summary>
        public bool DeletePaymentMethodRows()
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod =
                new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// ValidatePaymentMethod receives rlsBLLMessage by ref. Only if it returns true is the row
        /// inserted. Otherwise the result is false and rintPKRowJustInserted stays as passed in.
        /// </summary>
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            clsPaymentMethodValidate objValidate = new clsPaymentMethodValidate();

            try
            {
                if (objValidate.ValidatePaymentMethod(vdrPaymentMethod,
                    ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed on by ref, so the key the data layer reports
                    // for the new row reaches the caller's variable.
                    blnSuccessful = objDALPaymentMethod.InsertRow(vdrPaymentMethod,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Same validate-then-insert flow, with the insert running on the caller's rcnn and rtrn.
        /// Committing, rolling back and closing stay with the caller.
        /// </summary>
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            clsPaymentMethodValidate objValidate = new clsPaymentMethodValidate();

            try
            {
                if (objValidate.ValidatePaymentMethod(vdrPaymentMethod,
                    ref rlsBLLMessage))
                {
                    blnSuccessful = objDALPaymentMethod.InsertRow(vdrPaymentMethod,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Validates and, only on success, writes through the data layer's UpdateRow. The row is
        /// the only argument, so it must carry the key of the record being changed.
        /// </summary>
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            clsPaymentMethodValidate objValidate = new clsPaymentMethodValidate();
            try
            {
                if (objValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALPaymentMethod.UpdateRow(vdrPaymentMethod);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Transactional form of UpdateRow; validation is identical, and the caller's connection
        /// and transaction are passed on by ref.
        /// </summary>
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            clsPaymentMethodValidate objValidate = new clsPaymentMethodValidate();
            try
            {
                if (objValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALPaymentMethod.UpdateRow(vdrPaymentMethod,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Routes through this class's UpdateRow or InsertRow, so validation runs on both paths and
        /// rlsBLLMessage is handed to it either way. Example: a row with lngPKPaymentMethod 7 is
        /// validated and updated. A row with key 0 is validated and inserted, and on success
        /// rintPKRowJustInserted receives the new key.
        /// </summary>
        public bool SaveRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            try
            {
                // Any key above zero counts as an existing row; zero and negative keys are treated
                // as new.
                if (vdrPaymentMethod.lngPKPaymentMethod > 0)
                {
                    blnSuccessful = UpdateRow(vdrPaymentMethod, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccessful = InsertRow(vdrPaymentMethod,
                        ref rintPKRowJustInserted,
                        ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Same key-based routing as above, with rcnn and rtrn passed to the chosen method so the
        /// validated write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                    ref int rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref System.Data.SqlClient.SqlConnection rcnn,
                    ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            try
            {
                if (vdrPaymentMethod.lngPKPaymentMethod > 0)
                {
                    blnSuccessful = UpdateRow(vdrPaymentMethod, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = InsertRow(vdrPaymentMethod,
                        ref rintPKRowJustInserted,
                        ref rlsBLLMessage,
                        ref rcnn,
                        ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Forwards vintFK and rdtPaymentMethod to SelectByFKInvoice and returns that call's flag.
        /// </summary>
        public bool GetRowsByFKInvoice(int vintFK,
                    ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.SelectByFKInvoice(vintFK,
                    ref rdtPaymentMethod);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// venm is passed unchanged to SelectByEnumPaymentMethod, which receives rdtPaymentMethod
        /// by ref; no range check is made here.
        /// </summary>
        public bool GetRowsByEnumPaymentMethod(int venm,
                    ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod = new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.SelectByEnumPaymentMethod(venm,
                    ref rdtPaymentMethod);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Forwards vintFK to DeleteByFKInvoice, the FK-based delete rather than the delete by the
        /// row's own key, and returns its flag.
        /// </summary>
        public bool DeleteRowsByFKInvoice(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALPaymentMethod objDALPaymentMethod =
                new clsDALPaymentMethod();
            try
            {
                blnSuccessful = objDALPaymentMethod.DeleteByFKInvoice(vintFK);
            }
            catch (System.Data.SqlClient.SqlException objSQLException)
            {
                blnSuccessful = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnSuccessful = false;
                throw objException;
            }
            return blnSuccessful;
        }
    }
}
