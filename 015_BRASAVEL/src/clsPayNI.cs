using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business wrapper over clsDALPayNI for per-pay National Insurance rows. Each call uses a
    /// fresh DAL object and keeps no state. Data layer exceptions are thrown on to the caller.
    /// </summary>
    public class clsPayNI
    {
        #region Row Methods

        #region GetByPK
        /// <summary>
        /// Get a tblPayNI row from the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <param name="rdtPayNI">tblPayNIDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPayNIRow(int vintPK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Passes the DAL's boolean through unchanged and fills the table the caller
                // supplies by ref.
                return cls.SelectRow(vintPK, ref rdtPayNI);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region GetAll
        /// <summary>
        /// Get all tblPayNI rows.
        /// </summary>
        /// <param name="rdtPayNI">tblPayNIDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPayNIRows(ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Reads the whole tblPayNI table. No filter by pay or NI code is applied here.
                return cls.SelectRows(ref rdtPayNI);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByPK
        /// <summary>
        /// Deletes a tblPayNI row based on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <returns>Boolean</returns>
        public Boolean DeletePayNIRow(int vintPK)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // The key is not checked before the call. Zero or a missing key goes to the DAL as
                // given.
                return cls.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteRows
        /// <summary>
        /// Deletes all tblPayNI rows.
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean DeletePayNIRows()
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Clears every tblPayNI row across all pays. Use it only where wiping the whole
                // table is intended.
                return cls.DeleteRows();
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region InsertRow
        /// <summary>
        /// Insert a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This initial true is always replaced by a later assignment or ends in a throw, so it
            // is never returned as is.
            bool blnRtn = true;

            clsDALPayNI cls = new clsDALPayNI();
            clsPayNIValidate clsPayNIValidate = new clsPayNIValidate();

            try
            {
                //Validate
                if (clsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // The new key is written to rintPKRowJustInserted only when validation passes
                    // and the DAL runs the insert.
                    blnRtn = cls.InsertRow(vdrPayNI, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                // Has no effect on the outcome, because the exception is thrown on straight after.
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Insert a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPayNI cls = new clsDALPayNI();
            clsPayNIValidate clsPayNIValidate = new clsPayNIValidate();

            try
            {
                //Validate
                if (clsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // Joins the caller's connection and transaction. The row is only kept if the
                    // caller commits.
                    blnRtn = cls.InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region UpdateRow
        /// <summary>
        /// Updates a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPayNI cls = new clsDALPayNI();
            clsPayNIValidate clsPayNIValidate = new clsPayNIValidate();

            try
            {
                //Validate
                if (clsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // Updates are held to the same validation as inserts, so a row cannot be made
                    // invalid by editing it.
                    blnRtn = cls.UpdateRow(vdrPayNI);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Updates a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPayNI cls = new clsDALPayNI();
            clsPayNIValidate clsPayNIValidate = new clsPayNIValidate();

            try
            {
                //Validate
                if (clsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage))
                {
                    // Runs in the caller's transaction. Opening, committing and closing all belong
                    // to the caller.
                    blnRtn = cls.UpdateRow(vdrPayNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Saves a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The row goes through UpdateRow or InsertRow, which validate it and add any messages
            // to rlsBLLMessage.
            bool blnRtn = true;

            try
            {
                // A positive lngPKPayNI means an existing row, which is updated. Zero or a
                // negative value means a new row, which is inserted. For example, 0 leads to an
                // insert, and 17 leads to an update of row 17.
                if (vdrPayNI.lngPKPayNI > 0)
                {
                    // rintPKRowJustInserted is left unchanged when the row is updated.
                    blnRtn = UpdateRow(vdrPayNI, ref rlsBLLMessage);
                }
                else
                {
                    blnRtn = InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Saves a tblPayNI row.
        /// </summary>
        /// <param name="vdrPayNI">tblPayNIRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            try
            {
                // Same rule as the other SaveRow: positive key means update, otherwise insert.
                // Both branches validate and share the caller's connection and transaction.
                if (vdrPayNI.lngPKPayNI > 0)
                {
                    blnRtn = UpdateRow(vdrPayNI, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #endregion

        #region FK Methods

        #region GetRowsByFK
        /// <summary>
        /// Gets Nat Insurance records by the FK of Pay
        /// </summary>
        /// <param name="vintFK">int - FK of Pay</param>
        /// <param name="rdtPayNI">DataTable - returned PayNI rows</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKPay(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Loads all NI rows for one pay. The boolean result is the DAL's own.
                return cls.SelectByFKPay(vintFK, ref rdtPayNI);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region GetRowsByFK
        /// <summary>
        /// Gets Nat Insurance records by the FK of LookupNICode
        /// </summary>
        /// <param name="vintFK">int - FK of LookupNICode</param>
        /// <param name="rdtPayNI">DataTable - returned PayNI rows</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKLUNICode(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Selects by the NI code lookup key rather than by pay, so the rows returned can
                // span many pays.
                return cls.SelectByFKLUNICode(vintFK, ref rdtPayNI);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByFK
        /// <summary>
        /// Deletes Nat Insurance records by the FK of Pay
        /// </summary>
        /// <param name="vintFK">int - FK of Pay</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Removes all NI rows of one pay outside any transaction. It cannot be undone
                // together with other changes.
                return cls.DeleteByFKPay(vintFK);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByFK
        /// <summary>
        /// Deletes Nat Insurance records by the FK of LookupNICode
        /// </summary>
        /// <param name="vintFK">int - FK of LookupNICode</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKLUNICode(int vintFK)
        {
            try
            {
                clsDALPayNI cls = new clsDALPayNI();

                // Deletes every NI row that uses the given NI code, across all pays. It has a
                // wider reach than deleting by pay.
                return cls.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #endregion

    }
}
