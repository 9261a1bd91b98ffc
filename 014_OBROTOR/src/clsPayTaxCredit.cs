#region "Version"
// 1 - 0 Dev Genie Generated 20/07/2015 09:59:40

#endregion "Version"
#region "Using Directives"

using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

#endregion "Using Directives"
#region "Class Definition"

namespace BRASAVEL
{
    /// <summary>
    /// The business logic layer for the PayTaxCredit table
    /// </summary>
    public class clsPayTaxCredit
    {
        #region "Methods"


        /// <summary>
        /// Reads the single PayTaxCredit row with primary key vintPK into rdtPayTaxCredit, which
        /// the caller supplies and this method does not create. The result is whatever the DAL
        /// SelectRow call returns. Any exception is rethrown, so a false return never stands for a
        /// database error.
        /// </summary>
        public bool GetPayTaxCreditRow(int vintPK, ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            // create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // Both catch blocks set blnReturn and then throw. The assignment is never returned, so
            // a caller sees either the DAL result or an exception, never false from a failure
            // here.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.SelectRow(vintPK, ref rdtPayTaxCredit);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Loads every PayTaxCredit row into the caller's table, with no filter, through the DAL
        /// SelectRows call. Exceptions pass to the caller rather than becoming a false return.
        /// </summary>
        public bool GetPayTaxCreditRows(ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // The DAL result is passed back unchanged. This layer adds no check of its own to the
            // select.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.SelectRows(ref rdtPayTaxCredit);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Deletes the one PayTaxCredit row keyed by vintPK through the DAL, with no validation.
        /// This overload takes no connection or transaction, so it cannot be part of a caller's
        /// open transaction.
        /// </summary>
        public bool DeletePayTaxCreditRow(int vintPK)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // The existing comment says "get", but this calls DeleteRow. The return value is the
            // DAL's result for the delete.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.DeleteRow(vintPK);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Deletes all PayTaxCredit rows through DeleteRows, with no key or filter and no
        /// validation at this layer. It runs outside any caller transaction, since none is passed
        /// in.
        /// </summary>
        public bool DeletePayTaxCreditRows()
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // DeleteRows takes no arguments, so nothing here limits the scope of the delete.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.DeleteRows();
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validates the row, then inserts it on the DAL's own connection. Validation failure
        /// returns false, writes no row, and leaves rintPKRowJustInserted untouched. Any messages
        /// the validator adds to rlsBLLMessage go back to the caller.
        /// </summary>
        public bool InsertRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            
            // create the instance of the Validate PayTaxCredit class
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            // Validation must finish before the DAL insert starts. A row that fails the check
            // never reaches the data store.
            try
            {
                // validate row
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit, ref rlsBLLMessage))
                {
                    // insert the row
                    blnReturn = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit, ref rintPKRowJustInserted);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Same as the other InsertRow, but the insert uses the caller's connection and
        /// transaction. Committing or rolling back stays with the caller. A validation failure
        /// returns false without touching the transaction.
        /// </summary>
        public bool InsertRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // create the instance of the Validate PayTaxCredit class
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            // Only the DAL insert uses rcnn and rtrn. Validation runs before any database work in
            // the transaction.
            try
            {
                // validate row
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit, ref rlsBLLMessage))
                {
                    // insert the row
                    blnReturn = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validates, then updates the row on the DAL's own connection. A row that fails validation
        /// returns false and is not written.
        /// </summary>
        public bool UpdateRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            
            // create the instance of the Validate PayTaxCredit class
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            // The update runs only when ValidatePayTaxCredit returns true. Otherwise blnReturn is
            // false and rlsBLLMessage holds whatever the validator added.
            try
            {
                // validate row
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit, ref rlsBLLMessage))
                {
                    // update the row
                    blnReturn = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validated update inside the caller's connection and transaction. The caller still owns
        /// commit and rollback when this returns false or throws.
        /// </summary>
        public bool UpdateRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // create the instance of the Validate PayTaxCredit class
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            // The validator gets no connection, so it does no work inside rtrn here.
            try
            {
                // validate row
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit, ref rlsBLLMessage))
                {
                    // update the row
                    blnReturn = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit, ref rcnn, ref rtrn);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Inserts or updates depending on the key, without calling clsPayTaxCreditValidate.
        /// Nothing is added to rlsBLLMessage, so an empty list after the call does not mean the row
        /// passed validation.
        /// </summary>
        public bool SaveRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // A key greater than zero is taken as an existing row. Zero or a negative value means
            // a new row. For example, lngPKPayTaxCredit 0 inserts and 15 updates.
            try
            {
                // insert or update istructions received
                if (vdrPayTaxCredit.lngPKPayTaxCredit > 0)
                {
                    // Update path: rintPKRowJustInserted keeps the value the caller passed in.
                    blnReturn = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit);
                }
                else
                {
                    // Insert path: the DAL sets rintPKRowJustInserted.
                    blnReturn = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Same insert-or-update choice as the other SaveRow, but on the caller's connection and
        /// transaction, and again with no validation step. The caller owns commit and rollback.
        /// </summary>
        public bool SaveRow(
            dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // Zero or a negative lngPKPayTaxCredit goes to insert. Any positive key goes to
            // update, whether or not that row exists.
            try
            {
                // insert or update istructions received
                if (vdrPayTaxCredit.lngPKPayTaxCredit > 0)
                {
                    // Only the update path leaves rintPKRowJustInserted unchanged.
                    blnReturn = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key comes back through rintPKRowJustInserted inside the caller's
                    // transaction. It may not survive if the caller rolls back.
                    blnReturn = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;
                
                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;
                
                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - CRUD"

        #region "Methods - Foreign Key 'SelectBy' methods" 

        /// <summary>
        /// Fills the caller's table with the PayTaxCredit rows linked to one pay record, vintFK.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // The DAL result is returned as-is. What an empty match returns depends on
            // SelectByFKPay.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.SelectByFKPay(vintFK, ref rdtPayTaxCredit);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Fills the caller's table with the PayTaxCredit rows linked to one tax credit, vintFK.
        /// </summary>
        public bool GetRowsByFKTaxCredit(int vintFK, ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // This is the lookup from the tax-credit side, the reverse of GetRowsByFKPay.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALPayTaxCredit.SelectByFKTaxCredit(vintFK, ref rdtPayTaxCredit);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - Foreign Key 'SelectBy' methods"

        #region "Methods - Foreign Key 'DeleteBy' methods" 

        /// <summary>
        /// Removes every PayTaxCredit link for one pay record, outside any caller transaction.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // This could be one row or many, depending on how many rows carry the key.
            try
            {
                // delete the rows from the data store
                blnReturn = clsDALPayTaxCredit.DeleteByFKPay(vintFK);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Removes every PayTaxCredit link for one tax credit, on the DAL's own connection.
        /// </summary>
        public bool DeleteRowsByFKTaxCredit(int vintFK)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL PayTaxCredit class
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            // Nothing here checks that vintFK matches an existing tax credit before the delete.
            try
            {
                // delete the rows from the data store
                blnReturn = clsDALPayTaxCredit.DeleteByFKTaxCredit(vintFK);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - Foreign Key 'DeleteBy' methods"
    }
}    

#endregion "Class Definition"
