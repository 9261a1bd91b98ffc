/*
 * Passes pay addition and deduction row operations from callers to clsDALPayAdditionDeduction and
 * hands back its Boolean result. Insert, update and save first run ValidatePayAdditionDeduction
 * and reach the DAL only when it returns true, so their false can mean either a failed check, with
 * reasons in rlsBLLMessage, or a false from the DAL. Overloads taking rcnn and rtrn give the DAL
 * the caller's connection and transaction so several writes can share them. No state lasts between
 * calls, since every method builds its own DAL and validator objects, and every exception is
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard.dstPayAdditionDeductionTableAdapters;

namespace OBROTOR
{
    /// <summary>
    /// Declares no fields, so one instance can serve any number of calls in any order; no method
    /// depends on another having run first.
    /// </summary>
    public class clsPayAdditionDeduction
    {
        #region "GetRow"

        /// <summary>
        /// Get the Row from the Database
        /// </summary>
        /// <param name="vintPK">PK</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetPayAdditionDeductionRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            // The initial true is never what a normal return gives back, because the try block
            // always overwrites it with the DAL's result before reaching the return.
            Boolean blnRetValue = true;
            // A new DAL object is made on each call, so nothing from an earlier query carries over
            // into this one.
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintPK picks the row, and rdtPayAdditionDeduction is passed by ref, so the DAL
                // may fill the caller's table or replace the caller's reference with a different
                // table object.
                blnRetValue = clsDALPayAdditionDeduction.SelectRow(vintPK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // Rethrowing means a database error reaches the caller as an exception; it is
                // never turned into a false return.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                // Any other exception takes the same route, so this method never swallows an error
                // and a false result always comes from SelectRow itself.
                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRows"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetPayAdditionDeductionRows(ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            // As in GetPayAdditionDeductionRow, the initial true is replaced by the DAL's result
            // before any normal return.
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // No key or filter is passed, so which rows end up in rdtPayAdditionDeduction is
                // decided wholly by the DAL's SelectRows.
                blnRetValue = clsDALPayAdditionDeduction.SelectRows(ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // SqlException is caught before Exception because C# rejects a specific catch
                // placed after a more general one; both branches simply rethrow.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRow"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintPK">PK</param>
        /// <returns>Boolean</returns>
        public Boolean DeletePayAdditionDeductionRow(int vintPK)
        {
            Boolean blnRetValue = true;
            // Deletes build only the DAL object; no validator is created, so nothing is checked
            // before the delete call.
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // The row keyed by vintPK goes straight to the DAL, and its Boolean, not any check
                // made here, decides the result.
                blnRetValue = clsDALPayAdditionDeduction.DeleteRow(vintPK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // A failing delete surfaces as an exception to the caller, so a caller cannot rely
                // on a false result to learn of database errors.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRows"

        /// <summary>
        /// Delete a Rows in the database
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean DeletePayAdditionDeductionRows()
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // DeleteRows takes no argument, so nothing at this level limits the delete;
                // whatever it removes is set in the DAL.
                blnRetValue = clsDALPayAdditionDeduction.DeleteRows();
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // Errors from the unfiltered delete propagate unchanged, as in every other method
                // of this class.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "InsertRow"

        /// <summary>
        /// Data logic for inserting rows
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to insert</param>
        /// <param name="rintPKRowJustInserted">The Primary Key of the row inserted</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            // The validator is created per call, like the DAL object, so validation carries no
            // state from rows checked earlier.
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Validation runs before any database work; rlsBLLMessage is passed by ref so the
                // validator can add its reasons for the caller to read after the call.
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // Only a row that passed validation reaches the DAL, which receives
                    // rintPKRowJustInserted by ref so it can report the key of the new row.
                    blnRetValue = clsDALPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed check returns false with nothing sent to the database, and
                    // rintPKRowJustInserted stays as the caller passed it.
                    blnRetValue = false;
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // A database error during the insert leaves by exception, so the caller sees no
                // false result and no messages from this path.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Data logic for inserting rows
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to insert</param>
        /// <param name="rintPKRowJustInserted">The Primary Key of the row inserted</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <param name="rcnn">An existing connection</param>
        /// <param name="rtrn">An existing transaction</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Same check as the plain InsertRow; a row that fails never touches rcnn or rtrn,
                // so what happens to the open transaction is left to the caller.
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed on by ref, so the DAL works with the caller's
                    // connection and transaction and could replace either reference.
                    blnRetValue = clsDALPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Returning false here leaves the caller's transaction open and unchanged by
                    // this method.
                    blnRetValue = false;
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // This method does not roll back rtrn when an error is rethrown; the caller that
                // owns the transaction must handle that.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "UpdateRow"

        /// <summary>
        /// Data logic for updating rows
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to update</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Updates use the same validator as inserts, with no separate update rules at this
                // level.
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // No separate key is passed; the DAL receives only the row, which carries
                    // lngPKPayAdditionDeduction.
                    blnRetValue = clsDALPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction);
                }
                else
                {
                    // A row that fails validation returns false and no update is attempted.
                    blnRetValue = false;
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // Rethrown like the other catches, so a caller wanting to show validation messages
                // must also be ready for exceptions.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Data logic for updating rows
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to update</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <param name="rcnn">An existing connection</param>
        /// <param name="rtrn">An existing transaction</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Validation still comes first even inside a transaction, so an invalid row costs
                // no database round trip.
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // Unlike the plain UpdateRow, this passes the caller's rcnn and rtrn so the
                    // update can join their transaction.
                    blnRetValue = clsDALPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    // Returning false leaves rcnn and rtrn exactly as they were passed in.
                    blnRetValue = false;
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }

        #endregion

        #region "SaveRow"

        /// <summary>
        /// Data logic for saving rows.
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to save</param>
        /// <param name="rintPKRowJustInserted">The Primary Key of the row inserted</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Like InsertRow and UpdateRow, SaveRow runs ValidatePayAdditionDeduction first and
            // returns the reasons through rlsBLLMessage. A row that fails is never written.
            Boolean blnRetValue = true;
            // Both the DAL and the validator are built here even though only one DAL call will
            // run, since SaveRow chooses between update and insert below.
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Validation is tested before the key, so an invalid row fails even when it
                // already has a key; the key test runs only for rows that pass.
                if (!clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRetValue = false;
                }

                else if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    // A key above zero is treated as an existing row: for example
                    // lngPKPayAdditionDeduction = 17 goes to UpdateRow, and rintPKRowJustInserted
                    // is left as the caller passed it.
                    blnRetValue = clsDALPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction);
                }

                else
                {
                    // A key of zero or below takes the insert path, so both 0 and -1 reach
                    // InsertRow, and only here does the DAL receive rintPKRowJustInserted to set.
                    blnRetValue = clsDALPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            // The value is false from a failed check or the result of whichever DAL call ran, so
            // it does not by itself tell the caller whether an insert or an update happened.
            return blnRetValue;
        }

        /// <summary>
        /// Data logic for saving rows
        /// </summary>
        /// <param name="vdrPayAdditionDeduction">Datarow to insert</param>
        /// <param name="rintPKRowJustInserted">The Primary Key of the row inserted</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <param name="rcnn">An existing connection</param>
        /// <param name="rtrn">An existing transaction</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of SaveRow, with the same key rule and validation. The caller
            // owns rcnn and rtrn.
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // The same validation gate as the plain SaveRow, run before rcnn or rtrn is used.
                if (!clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRetValue = false;
                }

                else if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    // With a key of 17 the update goes through the caller's connection and
                    // transaction, and rintPKRowJustInserted is not touched.
                    blnRetValue = clsDALPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction, ref rcnn, ref rtrn);
                }

                else
                {
                    // With a key of 0 the insert is given rtrn so it can join the caller's
                    // transaction, and the new key is reported through rintPKRowJustInserted.
                    blnRetValue = clsDALPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            // Returns the same kinds of result as the plain SaveRow; committing or rolling back
            // rtrn is left to the caller.
            return blnRetValue;
        }

        #endregion

        #region "GetRowsFKPay"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of Pay</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKPay(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is the Pay key used as the filter, and SelectByFKPay decides which rows
                // are loaded into rdtPayAdditionDeduction.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKPay(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // Read errors propagate by exception, so a caller iterating the table never sees a
                // half-filled result reported as success.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKAdditionDeduction"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of AdditionDeduction</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKAdditionDeduction(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Same pattern as GetRowsByFKPay, with vintFK taken as an AdditionDeduction key
                // and the filter applied by SelectByFKAdditionDeduction.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKLUPaymentMethod"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of LUPaymentMethod</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKLUPaymentMethod(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is taken as a LUPaymentMethod key; the table is passed by ref so the DAL
                // can fill or replace it.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKBankAccount"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of BankAccount</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKBankAccount(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Filters on a BankAccount key through SelectByFKBankAccount, returning its
                // Boolean unchanged.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKCustomer"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of Customer</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKCustomer(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is a Customer key here; any zero or negative value is passed through as
                // is, with no range check at this level.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKBillingRate"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of BillingRate</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKBillingRate(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Loads by BillingRate key through SelectByFKBillingRate, with no check on vintFK
                // before the call.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKGeneralLedger"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of GeneralLedger</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKGeneralLedger(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is treated as a GeneralLedger key, and the DAL's SelectByFKGeneralLedger
                // does the filtering.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "GetRowsFKDepartment"

        /// <summary>
        /// Get the Rows from the Database
        /// </summary>
        /// <param name="vintFK">vintFK of Department</param>
        /// <param name="rdtPayAdditionDeduction">Datatable to fill</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKDepartment(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Loads by Department key; as with the other foreign-key reads, the result is the
                // DAL's Boolean and any error is rethrown.
                blnRetValue = clsDALPayAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtPayAdditionDeduction);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKPay"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Passes vintFK to DeleteByFKPay with no validation; which rows are removed for
                // that Pay key is decided in the DAL.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKPay(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                // A failed delete leaves by exception, so callers cannot tell partial from full
                // removal by the return value alone.
                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKAdditionDeduction"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Removes by AdditionDeduction key through DeleteByFKAdditionDeduction, with no
                // check on vintFK first.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKLUPaymentMethod"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is a LUPaymentMethod key, passed unchanged to DeleteByFKLUPaymentMethod.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKBankAccount"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKBankAccount(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Removes by BankAccount key; like the other foreign-key deletes, it builds no
                // validator and writes no messages.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKBankAccount(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKCustomer"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKCustomer(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is taken as a Customer key and passed straight to DeleteByFKCustomer.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKCustomer(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKBillingRate"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKBillingRate(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Removes by BillingRate key through DeleteByFKBillingRate, returning its Boolean
                // unchanged.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKBillingRate(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKGeneralLedger"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKGeneralLedger(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // vintFK is a GeneralLedger key, handed to DeleteByFKGeneralLedger without any
                // range check.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            return blnRetValue;
        }
        #endregion

        #region "DeleteRowsFKDepartment"

        /// <summary>
        /// Delete a Row in the database
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKDepartment(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Removes by Department key through DeleteByFKDepartment; there is no overload
                // taking rcnn and rtrn, so this delete cannot join a caller's transaction from
                // here.
                blnRetValue = clsDALPayAdditionDeduction.DeleteByFKDepartment(vintFK);
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            // As in every delete here, the DAL's Boolean comes back unchanged and any error has
            // already left by exception.
            return blnRetValue;
        }
        #endregion
    }
}
