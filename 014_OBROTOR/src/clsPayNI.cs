/*
 * Business-layer front for PayNI rows. Every method builds its own clsDALPayNI and returns that
 * object's boolean. Reads fill the caller's typed table through a ref parameter, and deletes work
 * by primary key, by either foreign key, or with no filter. Inserts and updates first run
 * clsPayNIValidate.ValidatePayNI, which may add to rlsBLLMessage, and reach the data layer only
 * when it passes. Overloads that take a connection and transaction pass them straight down, so the
 * caller owns commit, rollback and closing.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using DraleRix;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields, so all state lives in the data-access and validator objects each call
    /// creates.
    /// </summary>
    public class clsPayNI
    {
        /// <summary>
        /// Loads the row keyed by vintPK into rdtPayNI and returns what SelectRow reports.
        /// </summary>
        public bool GetPayNIRow(int vintPK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.SelectRow(vintPK, ref rdtPayNI);
            }
            catch (SqlException objSQLException)
            {
                // Data-layer failures reach the caller as exceptions. False is returned only when
                // the data layer itself returns it, so callers must handle both.
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPayNI with every row that clsDALPayNI.SelectRows returns.
        /// </summary>
        public bool GetPayNIRows(ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.SelectRows(ref rdtPayNI);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes the single row keyed by vintPK. No validation runs on any delete path.
        /// </summary>
        public bool DeletePayNIRow(int vintPK)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.DeleteRow(vintPK);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Takes no key, so clsDALPayNI.DeleteRows alone sets how many rows are removed.
        /// </summary>
        public bool DeletePayNIRows()
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.DeleteRows();
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates, then inserts on the data layer's own connection. After a failed validation it
        /// returns false, and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayNI objDALPayNI = new clsDALPayNI();
            clsPayNIValidate objPayNIValidate = new clsPayNIValidate();

            try
            {
                // Validation must come first, so a failing row never reaches the database and its
                // reasons stay in rlsBLLMessage.
                if (objPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // The data layer writes the generated key into rintPKRowJustInserted.
                    blnReturn = objDALPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same as the insert above, but runs on the caller's open connection and transaction, so
        /// the row is durable only once the caller commits.
        /// </summary>
        public bool InsertRow(
            dstPayNI.tblPayNIRow vdrPayNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn
             )
        {
            bool blnReturn = true;
            clsDALPayNI objDALPayNI = new clsDALPayNI();
            clsPayNIValidate objPayNIValidate = new clsPayNIValidate();

            try
            {
                if (objPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref unchanged, so the data
                    // layer works inside the caller's unit of work.
                    blnReturn = objDALPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates, then updates. No key is passed separately, so the target row comes from the
        /// row's own key.
        /// </summary>
        public bool UpdateRow(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();
            clsPayNIValidate objPayNIValidate = new clsPayNIValidate();

            try
            {
                if (objPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // Reached only after validation passes. Otherwise false is returned with no
                    // database call.
                    blnReturn = objDALPayNI.UpdateRow(vdrPayNI);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of the update. A failed validation returns false and leaves the
        /// caller's transaction untouched.
        /// </summary>
        public bool UpdateRow(
            dstPayNI.tblPayNIRow vdrPayNI,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();
            clsPayNIValidate objPayNIValidate = new clsPayNIValidate();

            try
            {
                if (objPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // The data layer uses the caller's connection and transaction instead of
                    // opening its own.
                    blnReturn = objDALPayNI.UpdateRow(vdrPayNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Insert-or-update chosen by primary key. A key above zero updates, and zero or below
        /// inserts. Both go through UpdateRow or InsertRow, which call ValidatePayNI and add any
        /// messages to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (vdrPayNI.lngPKPayNI > 0)
                {
                    blnReturn = UpdateRow(vdrPayNI, ref rlsBLLMessage);
                }
                else
                {
                    // For example, a row with lngPKPayNI 0 is inserted and its new key comes back
                    // in rintPKRowJustInserted. A row with lngPKPayNI 42 is updated and that ref
                    // is left as it was.
                    blnReturn = InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Insert-or-update inside the caller's transaction, using the same key rule as above:
        /// above zero updates, otherwise inserts. The row is validated on this path too.
        /// </summary>
        public bool SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                if (vdrPayNI.lngPKPayNI > 0)
                {
                    blnReturn = UpdateRow(vdrPayNI, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Both branches use the transactional overloads, so validation still runs
                    // before any write inside the caller's transaction.
                    blnReturn = InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPayNI with the rows SelectByFKPay returns for Pay key vintFK.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.SelectByFKPay(vintFK, ref rdtPayNI);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPayNI with the rows SelectByFKLUNICode returns for key vintFK.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.SelectByFKLUNICode(vintFK, ref rdtPayNI);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes the rows linked to Pay key vintFK in a single data-layer call, with no
        /// validation.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.DeleteByFKPay(vintFK);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes the rows linked to LUNICode key vintFK in a single data-layer call, with no
        /// validation.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnReturn = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();

            try
            {
                blnReturn = objDALPayNI.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }
            return blnReturn;
        }
    }
}
