/*
 * Business-layer wrapper around clsDALTempHolMaint for the TempHolMaint table. Each method creates
 * its own data-layer object, forwards its arguments and returns that call's bool. InsertRow and
 * UpdateRow first run clsTempHolMaintValidate and reach the database only when it returns true,
 * while SaveRow picks update or insert from the row's key with no validation step. The write
 * methods come in pairs: one overload forwards only the row, and the other also forwards a
 * caller's SqlConnection and SqlTransaction by reference. That lets the insert or update run
 * inside a transaction the caller controls.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// The class has no fields, so an instance keeps nothing between calls, and one instance can
    /// serve any number of calls.
    /// </summary>
    public class clsTempHolMaint
    {
        /// <summary>
        /// Method for reading the TempHolMaint database table
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtTempHolMaint"></param>
        /// <returns></returns>
        public bool GetTempHolMaintRow(
            int vintPK,
            ref DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
        {
            // Starts true and is replaced by the data layer's result. Both catch blocks rethrow,
            // so a failing call reaches the caller as an exception rather than as a false return.
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {
                // The typed table is passed by ref, so the data layer can fill it or swap the
                // table reference the caller holds. Whether a missing key gives an empty table or
                // false is decided there.
                blnReturn = clsDALTempHolMaint.SelectRow(
                    vintPK,
                    ref rdtTempHolMaint);
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Reads without a key or filter. Which rows end up in rdtTempHolMaint is left entirely to
        /// SelectRows.
        /// </summary>
        public bool GetTempHolMaintRows(
            ref DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
        {
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {
                blnReturn = clsDALTempHolMaint.SelectRows(
                    ref rdtTempHolMaint);
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// The bool comes straight from DeleteRow, so the result for a key with no matching row is
        /// whatever the data layer returns.
        /// </summary>
        public bool DeleteTempHolMaintRow(
            int vintPK)
        {
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {
                blnReturn = clsDALTempHolMaint.DeleteRow(
                    vintPK);
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Takes no key or filter, so DeleteRows receives nothing that could narrow which rows it
        /// removes.
        /// </summary>
        public bool DeleteTempHolMaintRows()
        {
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {
                blnReturn = clsDALTempHolMaint.DeleteRows();
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method for inserting a row into the TempHolMaint database table
        /// </summary>
        /// <param name="vdrTempHolMaint"></param>
        /// <returns></returns>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The validator runs before any database call. If it returns false, this method
            // returns false without calling the data layer. Any messages the validator adds reach
            // the caller through rlsBLLMessage, and rintPKRowJustInserted keeps the value the
            // caller passed in.
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            clsTempHolMaintValidate clsBLLTempHolMaintValidate = new clsTempHolMaintValidate();
            try
            {

                if (clsBLLTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint
                    ,ref rlsBLLMessage))
                {

                    // rintPKRowJustInserted is handed on by ref, so any value the data layer
                    // writes to it is what the caller reads afterwards.
                    blnReturn = clsDALTempHolMaint.InsertRow(vdrTempHolMaint
                        ,ref rintPKRowJustInserted);


                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method for inserting a row into the TempHolMaint database table
        /// </summary>
        /// <param name="vdrTempHolMaint"></param>
        /// <param name="rcnn">the sql connection that has already been opened and will be used in the update</param>
        /// <param name="rtrn">the sql transaction the update will be involved in</param>
        /// <returns></returns>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Follows the same validate-then-insert order as the overload above. The connection
            // and transaction are only forwarded here; this method never opens, commits, rolls
            // back or disposes them. A rejected row returns false before rcnn or rtrn is used, so
            // the caller still decides whether to commit or roll back other work in that
            // transaction.
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            clsTempHolMaintValidate clsBLLTempHolMaintValidate = new clsTempHolMaintValidate();
            try
            {

                if (clsBLLTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint
                    ,ref rlsBLLMessage))
                {

                    blnReturn = clsDALTempHolMaint.InsertRow(vdrTempHolMaint
                        ,ref rintPKRowJustInserted
                        ,ref rcnn
                        ,ref rtrn);


                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method for updating a row into the TempHolMaint database table
        /// </summary>
        /// <param name="vdrTempHolMaint"></param>
        /// <returns></returns>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // A failed validation returns false and skips UpdateRow. UpdateRow receives only the
            // row, so which record gets changed depends on the values already in vdrTempHolMaint.
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            clsTempHolMaintValidate clsBLLTempHolMaintValidate = new clsTempHolMaintValidate();
            try
            {

                if (clsBLLTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint
                    ,ref rlsBLLMessage))
                {
                    blnReturn = clsDALTempHolMaint.UpdateRow(vdrTempHolMaint); 
				}
				else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method for updating a row into the TempHolMaint database table
        /// </summary>
        /// <param name="vdrTempHolMaint"></param>
        /// <param name="rcnn">the sql connection that has already been opened and will be used in the update</param>
        /// <param name="rtrn">the sql transaction the update will be involved in</param>
        /// <returns></returns>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Same order as the single-argument update, but rcnn and rtrn are passed through by
            // ref. The update therefore joins the caller's transaction and is kept only if the
            // caller commits it.
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            clsTempHolMaintValidate clsBLLTempHolMaintValidate = new clsTempHolMaintValidate();
            try
            {

                if (clsBLLTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint
                    ,ref rlsBLLMessage))
                {
                    blnReturn = clsDALTempHolMaint.UpdateRow(vdrTempHolMaint
                        ,ref rcnn
                        ,ref rtrn); 
				}
				else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses the operation from the row's key. A key of 5 goes to UpdateRow and leaves
        /// rintPKRowJustInserted untouched, while a key of 0 or less goes to InsertRow. No
        /// validator runs on this path, so rlsBLLMessage is accepted but never read or changed.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {

                // The test is strictly greater than zero, so a row whose key is still 0 is treated
                // as new and inserted.
                if (vdrTempHolMaint.lngPKTempHolMaint > 0)
                {
                    blnReturn = clsDALTempHolMaint.UpdateRow(vdrTempHolMaint);
                }
                else
                {
                    blnReturn = clsDALTempHolMaint.InsertRow(vdrTempHolMaint
                        ,ref rintPKRowJustInserted);
                }
 
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

        /// <summary>
        /// Branches on lngPKTempHolMaint exactly like the overload above. It forwards rcnn and rtrn
        /// to whichever data-layer call runs, so a save can be one step in a larger transaction the
        /// caller owns.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALTempHolMaint clsDALTempHolMaint = new clsDALTempHolMaint();
            try
            {

                // A positive key uses the three-argument UpdateRow. Any other key uses the insert
                // that also fills rintPKRowJustInserted by ref.
                if (vdrTempHolMaint.lngPKTempHolMaint > 0)
                {
                    blnReturn = clsDALTempHolMaint.UpdateRow(vdrTempHolMaint
                        ,ref rcnn
                        ,ref rtrn);
                }
                else
                {
                    blnReturn = clsDALTempHolMaint.InsertRow(vdrTempHolMaint
                        ,ref rintPKRowJustInserted
                        ,ref rcnn
                        ,ref rtrn);
                }
 
            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

		

    }
}
