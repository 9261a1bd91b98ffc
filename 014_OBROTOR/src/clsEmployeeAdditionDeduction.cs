/*
 * Forwards every read, delete and write request for employee addition/deduction rows to
 * clsDALEmployeeAdditionDeduction, and InsertRow and UpdateRow first pass the row through
 * clsEmployeeAdditionDeductionValidate. Each public method builds a fresh data-layer object, makes
 * one call and returns that call's Boolean, so the class keeps no state and its methods can be
 * called in any order. Reads fill a typed DataTable that the caller passes by ref, and lookups and
 * deletes by foreign key take the key value as an int. The write methods come in pairs: one lets
 * the data layer run on its own, and the other passes the caller's SqlConnection and
 * SqlTransaction so that several writes can share one transaction. Exceptions are rethrown to the
 * caller rather than turned into a false result.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields: each method makes its own data-layer object, and a validator where one is
    /// needed, so an instance carries nothing from one call to the next.
    /// </summary>
    public class clsEmployeeAdditionDeduction
    {
        #region Row Methods

        /// <summary>
        /// Loads the row with primary key vintPK into rdtEmployeeAdditionDeduction through
        /// SelectRow. The result is exactly what SelectRow returns, so the data layer decides what
        /// happens when no row matches and whether the table is cleared first.
        /// </summary>
        public Boolean GetEmployeeAdditionDeductionRow(int vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectRow(vintPK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                // Rethrowing keeps errors apart from the Boolean result. A caller gets false only
                // when the data layer itself returns false, and any SqlException still reaches the
                // caller.
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                // Non-SQL exceptions are rethrown the same way, so the return value never stands
                // in for a failure that threw.
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// Passes the caller's table to SelectRows with no key or filter. What the table holds
        /// afterwards comes entirely from the data layer.
        /// </summary>
        public Boolean GetEmployeeAdditionDeductionRows(ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectRows(ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Hands vintPK straight to DeleteRow. No validation runs before the delete, and the
        /// Boolean comes back unchanged.
        /// </summary>
        public Boolean DeleteEmployeeAdditionDeductionRow(int vintPK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// DeleteRows takes no key, so its scope is set entirely by the data layer. This wrapper
        /// adds no confirmation or limit before forwarding.
        /// </summary>
        public Boolean DeleteEmployeeAdditionDeductionRows()
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }


        /// <summary>
        /// Insert without a caller transaction. The row goes to the data layer's InsertRow only
        /// when ValidateEmployeeAdditionDeduction returns true, and rintPKRowJustInserted is passed
        /// on by ref for the new key.
        /// </summary>
        public Boolean InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
            clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();

            try
            {
                // Validate the EmployeeAdditionDeduction
                if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation returns false without reaching the database, so
                    // rintPKRowJustInserted keeps the value the caller passed in. rlsBLLMessage is
                    // the list the validator received by ref.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Uses the same validate-then-insert flow, but the insert runs on the caller's rcnn and
        /// rtrn. This method neither opens, commits nor rolls them back, so the caller has to
        /// finish the transaction afterwards, including after a false result or an exception.
        /// </summary>
        public Boolean InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
            clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();

            try
            {
                // Validate the EmployeeAdditionDeduction
                if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // When validation fails nothing is sent on rtrn, and the transaction stays
                    // open for the caller to commit or roll back any earlier work in it.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }



	  /// <summary>
	  /// Validates, then updates. The data layer's UpdateRow receives only the row, so the record
	  /// it changes has to be identified from the row's own values, not from a separate key
	  /// argument.
	  /// </summary>
	  public Boolean UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
            clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();

            try
            {
                // Validate the EmployeeAdditionDeduction
                if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
                }
                else
                {
                    // A false from this method has two sources: failed validation here, or a false
                    // from the data layer's UpdateRow. Only the validator is given rlsBLLMessage,
                    // so only the first case can add to that list.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transaction-bound update. Validation runs before anything is sent on rtrn, so a row that
        /// fails validation leaves this update out of the caller's transaction.
        /// </summary>
        public Boolean UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();
            clsEmployeeAdditionDeductionValidate clsEmployeeAdditionDeductionValidate = new clsEmployeeAdditionDeductionValidate();

            try
            {
                // Validate the EmployeeAdditionDeduction
                if (clsEmployeeAdditionDeductionValidate.ValidateEmployeeAdditionDeduction(vdrEmployeeAdditionDeduction, ref rlsBLLMessage))
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }



        /// <summary>
        /// Chooses between update and insert from the row's own primary key and goes straight to
        /// the data layer. It skips the validation step that InsertRow and UpdateRow run.
        /// </summary>
        public Boolean SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                // Any key greater than zero means update, and zero or negative means insert. For
                // example, a row with key 42 goes to UpdateRow and leaves rintPKRowJustInserted as
                // passed in, while a new row with key 0 goes to InsertRow, which receives
                // rintPKRowJustInserted by ref.
                if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction);
                }
                else
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Makes the same key-based choice as the overload above but forwards rcnn and rtrn, so the
        /// insert or update joins the caller's transaction. With no validation step, a false here
        /// comes only from the data layer.
        /// </summary>
        public Boolean SaveRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                // This uses the same threshold as the non-transaction SaveRow, so a given row
                // takes the same branch with or without a caller transaction.
                if (vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction > 0)
                {
                    blnRtn = clsDALEmployeeAdditionDeduction.UpdateRow(vdrEmployeeAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    // rintPKRowJustInserted reaches the data layer only on this branch, so after
                    // an update the caller's variable is untouched.
                    blnRtn = clsDALEmployeeAdditionDeduction.InsertRow(vdrEmployeeAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion

        #region FillBy FK Selection

        /// <summary>
        /// Passes vintFK to SelectByFKAdditionDeduction, the data-layer lookup for this foreign
        /// key, and returns its Boolean. Filtering, and what an unmatched key yields, are left to
        /// that call.
        /// </summary>
        public Boolean GetRowsByFKAdditionDeduction(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Follows the same pattern for the employee key: vintFK goes to SelectByFKEmployee, and
        /// the caller's table receives whatever it loads.
        /// </summary>
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKEmployee(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards vintFK to SelectByFKLUPaymentMethod without checking it, so a zero or negative
        /// key reaches the data layer as given.
        /// </summary>
        public Boolean GetRowsByFKLUPaymentMethod(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Bank account lookup. The table object the caller passes by ref is the one the data layer
        /// fills.
        /// </summary>
        public Boolean GetRowsByFKBankAccount(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards the customer key to SelectByFKCustomer. As in every getter here, exceptions
        /// surface to the caller and are not reported as false.
        /// </summary>
        public Boolean GetRowsByFKCustomer(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards the billing rate key to SelectByFKBillingRate and returns its Boolean
        /// unchanged.
        /// </summary>
        public Boolean GetRowsByFKBillingRate(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards the general ledger key to SelectByFKGeneralLedger. No check is made on vintFK
        /// before the call.
        /// </summary>
        public Boolean GetRowsByFKGeneralLedger(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards the department key to SelectByFKDepartment. This is the last of the FK getters,
        /// and each one has a matching delete in the next region.
        /// </summary>
        public Boolean GetRowsByFKDepartment(int vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtEmployeeAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion

        #region Delete by FK

        /// <summary>
        /// Hands vintFK to DeleteByFKAdditionDeduction. None of the FK deletes takes a
        /// SqlConnection or SqlTransaction, so they cannot be joined to a caller's transaction
        /// through this class.
        /// </summary>
        public Boolean DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKEmployee with no validation or confirmation at this layer, and
        /// returns the data layer's Boolean as is.
        /// </summary>
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Forwards vintFK to DeleteByFKLUPaymentMethod. A zero or negative key is passed through
        /// unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKBankAccount. Which rows go, and what happens when none match,
        /// is decided by the data layer.
        /// </summary>
        public Boolean DeleteRowsByFKBankAccount(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKCustomer. Exceptions are rethrown, so a database error is
        /// never reported as a plain false.
        /// </summary>
        public Boolean DeleteRowsByFKCustomer(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKBillingRate using a fresh data-layer object made for this
        /// call.
        /// </summary>
        public Boolean DeleteRowsByFKBillingRate(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKBillingRate(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKGeneralLedger and returns the data layer's result unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKGeneralLedger(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes through DeleteByFKDepartment. This is the last FK delete, and it has the same
        /// shape as its neighbours.
        /// </summary>
        public Boolean DeleteRowsByFKDepartment(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALEmployeeAdditionDeduction clsDALEmployeeAdditionDeduction = new clsDALEmployeeAdditionDeduction();

            try
            {
                blnRtn = clsDALEmployeeAdditionDeduction.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        #endregion

    }
}
