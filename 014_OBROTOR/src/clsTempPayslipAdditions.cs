/*
 * Business-layer wrapper around clsDALTempPayslipAdditions for the TempPayslipAdditions table.
 * Every method creates a new data-layer object, forwards its arguments and returns the data
 * layer's bool, rethrowing any exception. Reads and deletes can go by primary key, by all rows, or
 * by one of three foreign keys: user, pay and employee. Inserts and updates pass through
 * clsTempPayslipAdditionsValidate first, while SaveRow chooses update or insert from the row's key
 * without validating. Overloads that take a SqlConnection and SqlTransaction only pass them on, so
 * the caller groups several writes and decides on commit or rollback.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields and shares no state. Each call builds its own data-layer and validator
    /// objects, so calls do not depend on each other's order.
    /// </summary>
    public class clsTempPayslipAdditions
    {
        /// <summary>
        /// Method for reading the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool GetTempPayslipAdditionsRow(
            int vintPK,
            ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Begins as true and is overwritten by SelectRow. The catch blocks rethrow, so a
            // database error arrives as an exception, never as a false result.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // Reads one row by primary key into the caller's typed table. The table is passed
                // by ref, so the data layer may fill it or replace the reference the caller holds.
                blnReturn = clsDALTempPayslipAdditions.SelectRow(
                    vintPK,
                    ref rdtTempPayslipAdditions);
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
        /// Whole-table read with no key. Which rows land in rdtTempPayslipAdditions is decided
        /// entirely by SelectRows.
        /// </summary>
        public bool GetTempPayslipAdditionsRows(
            ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                blnReturn = clsDALTempPayslipAdditions.SelectRows(
                    ref rdtTempPayslipAdditions);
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
        /// Deletes by primary key. The result comes straight from DeleteRow, so the data layer
        /// decides what a key with no matching row returns.
        /// </summary>
        public bool DeleteTempPayslipAdditionsRow(
            int vintPK)
        {
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                blnReturn = clsDALTempPayslipAdditions.DeleteRow(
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
        /// Takes no argument, so nothing here limits which rows DeleteRows removes.
        /// </summary>
        public bool DeleteTempPayslipAdditionsRows()
        {
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                blnReturn = clsDALTempPayslipAdditions.DeleteRows();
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
        /// Method for inserting a row into the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vdrTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Insert with validation. Its data-layer and validator objects are created before the
            // try block, so both exist even if the validator throws.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate clsBLLTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            try
            {

                // The validator decides first. On false, the method returns false, the data layer
                // is never called, and rintPKRowJustInserted keeps the caller's value. Messages
                // added by the validator stay in rlsBLLMessage for the caller to show.
                if (clsBLLTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions
                    ,ref rlsBLLMessage))
                {

                    // rintPKRowJustInserted is forwarded by ref, so the caller sees whatever value
                    // the data layer's insert writes to it.
                    blnReturn = clsDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions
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
        /// Method for inserting a row into the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vdrTempPayslipAdditions"></param>
        /// <param name="rcnn">the sql connection that has already been opened and will be used in the update</param>
        /// <param name="rtrn">the sql transaction the update will be involved in</param>
        /// <returns></returns>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Transactional insert. Validation still runs first and can stop the call before rcnn
            // or rtrn is handed to the data layer.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate clsBLLTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            try
            {

                if (clsBLLTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions
                    ,ref rlsBLLMessage))
                {

                    // The connection and transaction pass through untouched. This class does not
                    // commit, roll back or close them, so the insert lasts only if the caller
                    // commits rtrn.
                    blnReturn = clsDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions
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
        /// Method for updating a row into the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vdrTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validated update without a caller transaction. A false from
            // ValidateTempPayslipAdditions returns false and UpdateRow is not called.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate clsBLLTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            try
            {

                if (clsBLLTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions
                    ,ref rlsBLLMessage))
                {
                    // Only the row is sent, so the record updated is picked by the data layer from
                    // values already in vdrTempPayslipAdditions.
                    blnReturn = clsDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions); 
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
        /// Method for updating a row into the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vdrTempPayslipAdditions"></param>
        /// <param name="rcnn">the sql connection that has already been opened and will be used in the update</param>
        /// <param name="rtrn">the sql transaction the update will be involved in</param>
        /// <returns></returns>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Same validate-then-update order, with the caller's connection and transaction
            // forwarded by ref.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate clsBLLTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            try
            {

                if (clsBLLTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions
                    ,ref rlsBLLMessage))
                {
                    // Joining rtrn means the update can be rolled back together with other writes
                    // the caller made in the same transaction.
                    blnReturn = clsDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions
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
        /// Picks the operation from lngPKTempPayslipAdditions. A key of 12 goes to UpdateRow and
        /// leaves rintPKRowJustInserted as passed, while a key of 0 or −1 goes to InsertRow. No
        /// validator runs here, so rlsBLLMessage is neither read nor changed.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {

                // The test is strictly greater than zero, so a row whose key is still 0 is
                // inserted rather than updated.
                if (vdrTempPayslipAdditions.lngPKTempPayslipAdditions > 0)
                {
                    blnReturn = clsDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions);
                }
                else
                {
                    blnReturn = clsDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions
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
        /// Same key test as the overload above, with rcnn and rtrn forwarded to the chosen call.
        /// The save can then be one step inside a transaction the caller owns and finishes.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {

                // Positive key means update within the caller's transaction. Any other key means
                // an insert in that same transaction that also reports its key through
                // rintPKRowJustInserted.
                if (vdrTempPayslipAdditions.lngPKTempPayslipAdditions > 0)
                {
                    blnReturn = clsDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions
                        ,ref rcnn
                        ,ref rtrn);
                }
                else
                {
                    blnReturn = clsDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions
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

		
		/// <summary>
        /// Method for reading the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool GetRowsByFKUser(
            int vintFK,
            ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Reads rows by the user foreign key instead of the primary key. Zero, one or many
            // rows may match, and filling rdtTempPayslipAdditions is left to SelectByFKUser.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // The ref table carries the matched rows back. Callers should read its rows rather
                // than rely on the bool alone to learn whether anything matched.
                blnReturn = clsDALTempPayslipAdditions.SelectByFKUser(
                    vintFK,
                    ref rdtTempPayslipAdditions);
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
        /// Method for reading the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool GetRowsByFKPay(
            int vintFK,
            ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Reads rows by the pay foreign key, following the same pattern as the user read. Only
            // the data-layer call differs.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // SelectByFKPay decides how the pay key filters rows. This method adds no check of
                // its own on vintFK.
                blnReturn = clsDALTempPayslipAdditions.SelectByFKPay(
                    vintFK,
                    ref rdtTempPayslipAdditions);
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
        /// Method for reading the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtTempPayslipAdditions"></param>
        /// <returns></returns>
        public bool GetRowsByFKEmployee(
            int vintFK,
            ref DORVAVO.Datasets.Standard.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            // Reads rows by the employee foreign key. The result and the filled table come
            // straight from SelectByFKEmployee.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // vintFK is passed unchanged. A value of 0 or a negative number is sent on just
                // like any other key.
                blnReturn = clsDALTempPayslipAdditions.SelectByFKEmployee(
                    vintFK,
                    ref rdtTempPayslipAdditions);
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
        /// Method for deleting rows from the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKUser(
            int vintFK)
        {
            // Removes every row tied to one user key, not a single row. The bool returned is
            // DeleteByFKUser's own.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // No transaction overload exists for the foreign-key deletes, so this call cannot
                // take part in a caller's SqlTransaction.
                blnReturn = clsDALTempPayslipAdditions.DeleteByFKUser(
                    vintFK);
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
        /// Method for deleting rows from the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKPay(
            int vintFK)
        {
            // Removes every row tied to one pay key. As with the user delete, this method adds no
            // validation or confirmation.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                blnReturn = clsDALTempPayslipAdditions.DeleteByFKPay(
                    vintFK);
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
        /// Method for deleting rows from the TempPayslipAdditions database table
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKEmployee(
            int vintFK)
        {
            // Removes every row tied to one employee key. Any exception from DeleteByFKEmployee is
            // rethrown to the caller.
            bool blnReturn = true;
            clsDALTempPayslipAdditions clsDALTempPayslipAdditions = new clsDALTempPayslipAdditions();
            try
            {
                // The call gets only the key. The data layer alone decides how many rows go,
                // whether none or many.
                blnReturn = clsDALTempPayslipAdditions.DeleteByFKEmployee(
                    vintFK);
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
