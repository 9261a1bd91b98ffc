using System;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using System.Collections.Generic;
using OBROTOR;

namespace OBROTOR
{
    /// <summary>
    /// Business-layer wrapper over clsDALPaymentMethod for the payment methods recorded against
    /// invoices. It has the same shape as clsBeneficiary: a fresh data-layer object per call,
    /// exceptions rethrown, and validation before every insert and update.
    /// </summary>
    public class clsPaymentMethod
    {
        /* This procedure sets default values for the fields in the 
         * row passed as a reference
         * PARAMS:- reference to datarow to set defaults
         * RETURN VALUES: Success or failure */
        public bool SetRowDefaults(ref dstPaymentMethod.tblPaymentMethodRow rdrPaymentMethod)
        {
            // success flag
            bool blnSuccess = true;
            // Only assignments run here. The catch branches rethrow whatever a property setter
            // raises.
            try
            {
                // set defaults in the ref row
                rdrPaymentMethod.lngFKInvoice = 0;
                // The payment date gets the shared default date constant, not the current time. A
                // defaulted row therefore carries no real payment date until a caller sets one.
                rdrPaymentMethod.dtmPaymentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // Enum value 0 is the starting payment method. lngFKInvoice of 0 means no invoice
                // is linked yet.
                rdrPaymentMethod.lngenmPaymentMethod = 0;
                // Notes start as an empty string so the text column is never DBNull after
                // defaulting.
                rdrPaymentMethod.strNotes = "";
            }
            catch (SqlException SQLexc)
            {
                // The result flag cannot reach the caller on this path, because the rethrow leaves
                // first.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return result of operation
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * row with the passed PK identifier
         * PARAMS:- reference to client dataset PK of row to retrieve */
        public bool GetPaymentMethodRow(int vintPK, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // The PK is forwarded unchecked. The caller's table receives the row through the ref
            // parameter.
            try
            {
                // pass reference of DataSet to get PaymentMethod populated
                blnSuccess = clsDALPaymentMethod.SelectRow(vintPK, ref rdtPaymentMethod);
            }
            catch (SqlException SQLexc)
            {
                // This assignment does not reach the caller, because the throw exits before the
                // return.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure reads the database and retrieves the
         * whole PaymentMethod Table
         * PARAMS:- reference to client dataset */
        public bool GetPaymentMethodRows(ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // Loads the whole payment-method table into the caller's table, with no filter in this
            // layer.
            try
            {
                // pass reference of DataSet to get PaymentMethod populated
                blnSuccess = clsDALPaymentMethod.SelectRows(ref rdtPaymentMethod);
            }
            catch (SqlException SQLexc)
            {
                // The exception type is kept for callers that catch SqlException.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure deletes a row in PaymentMethod on the database, 
         * based on the PK passed into the procedure
         * PARAMS:- PK of row to delete */
        public bool DeletePaymentMethodRow(int vintPK)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // Deletes by PK with no validation and no messages.
            try
            {
                // pass PK to delete row in PaymentMethod
                blnSuccess = clsDALPaymentMethod.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                // Errors surface only as exceptions. A false return comes from the data layer
                // alone.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure deletes all rows in
         * PaymentMethod on the database
         * PARAMS: */
        public bool DeletePaymentMethodRows()
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // Removes every payment-method row for every invoice.
            try
            {
                // delete all rows in the PaymentMethod 
                // table
                blnSuccess = clsDALPaymentMethod.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                // Nothing partial is reported here. The exception passes up unchanged.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure inserts a row into PaymentMethod on the database, 
         * from the datarow passed into the function 
         * PARAMS:- datarow to insert, MESSAGE REF OBJECT to return messages */
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, /* out */ ref int rintPKRowJustInserted /* put */, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();
            // instantiate validation layer
            clsPaymentMethodValidate clsPaymentMethodValidate = new clsPaymentMethodValidate();

            // Validation comes first. If ValidatePaymentMethod fails, no row is inserted and the
            // reasons are added to rlsBLLMessage.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsPaymentMethodValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    // pass datarow to insert into PaymentMethod
                    blnSuccess = clsDALPaymentMethod.InsertRow(vdrPaymentMethod, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failure gives false without an exception. rintPKRowJustInserted
                    // is left as the caller passed it.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                // Database errors throw instead of returning false. Callers must handle both forms
                // of failure.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }
        /* This procedure inserts a row into PaymentMethod on the database, 
         * from the datarow passed into the function 
         * PARAMS:- datarow to insert */
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, /* out */ ref int rintPKRowJustInserted /* put */, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();
            // instantiate validation layer
            clsPaymentMethodValidate clsPaymentMethodValidate = new clsPaymentMethodValidate();

            // Inserts inside the caller's connection and transaction. Commit and rollback stay
            // with the caller.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsPaymentMethodValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    // pass datarow to insert into PaymentMethod
                    blnSuccess = clsDALPaymentMethod.InsertRow(vdrPaymentMethod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // The caller's transaction stays open on validation failure.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                // The open transaction is not touched before rethrowing.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure updates a Payment Method row on the database, 
         * from the datarow passed into the function*/
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();
            // instantiate validation layer
            clsPaymentMethodValidate clsPaymentMethodValidate = new clsPaymentMethodValidate();

            // Updates only after the row passes the same validation as an insert.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsPaymentMethodValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    // pass datarow to update into PaymentMethod
                    blnSuccess = clsDALPaymentMethod.UpdateRow(vdrPaymentMethod);
                }
                else
                {
                    // The reasons for rejection are in rlsBLLMessage, not in the return value.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                // The exception is rethrown unchanged in type.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }
        /* This procedure updates a row in PaymentMethod on the database, 
         * from the datarow passed into the function*/
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();
            // instantiate validation layer
            clsPaymentMethodValidate clsPaymentMethodValidate = new clsPaymentMethodValidate();

            // The update joins the caller's transaction through the ref connection and
            // transaction.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsPaymentMethodValidate.ValidatePaymentMethod(vdrPaymentMethod, ref rlsBLLMessage))
                {
                    // pass datarow to update into PaymentMethod
                    blnSuccess = clsDALPaymentMethod.UpdateRow(vdrPaymentMethod, ref rcnn, ref rtrn);
                }
                else
                {
                    // No rollback happens here. The transaction owner decides.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                // The shared transaction is left for its owner to resolve.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }

        /// <summary>
        /// Inserts or updates the payment method. A PK above 0 updates the existing row. A PK of 0
        /// or below inserts a new row and returns its PK through rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, /* out */ ref int rintPKRowJustInserted /* PUT */, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This flag carries the result of whichever branch ran.
            bool blnSuccess = true;
            // On the update branch, rintPKRowJustInserted keeps its incoming value.
            try
            {

                // if there is already an identifier used for the ldr then update otherwise save new
                if (vdrPaymentMethod.lngPKPaymentMethod > 0)
                {
                    // pass ldr to UpdateRow
                    blnSuccess = this.UpdateRow(vdrPaymentMethod, ref rlsBLLMessage);
                }
                else
                {
                    // pass ldr to InsertRow to get newly defined PK
                    blnSuccess = this.InsertRow(vdrPaymentMethod, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLexc)
            {
                // Exceptions from either branch pass through here unchanged.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure inserts or updates a row in PaymentMethod on the database, 
         * from the datarow passed into the function*/
        public bool SaveRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, /* out */ ref int rintPKRowJustInserted /* PUT */, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // Uses the same PK test as the non-transactional overload, with both branches sharing
            // the caller's transaction.
            try
            {
                // if there is already an identifier used for the ldr then update otherwise save new
                if (vdrPaymentMethod.lngPKPaymentMethod > 0)
                {
                    // pass ldr to UpdateRow
                    blnSuccess = this.UpdateRow(vdrPaymentMethod, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // pass ldr to InsertRow to get newly defined PK
                    blnSuccess = this.InsertRow(vdrPaymentMethod, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                // The transaction is not ended here, so its owner must roll back after catching.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * rows with the foreign key passed
         * PARAMS:- reference to client dataset, FK of rows to retrieve */
        public bool GetRowsByFKInvoice(int vintFK, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // Returns all payment methods recorded against one invoice. An invoice can hold more
            // than one.
            try
            {
                // pass reference of DataSet to get PaymentMethod populated
                blnSuccess = clsDALPaymentMethod.SelectByFKInvoice(vintFK, ref rdtPaymentMethod);
            }
            catch (SqlException SQLexc)
            {
                // The flag is unused on this path, because the method throws instead of returning.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * rows with the enum passed
         * PARAMS:- reference to client dataset, enum of rows to retrieve */
        public bool GetRowsByEnumPaymentMethod(int venm, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // venm is the integer payment-method enum value, matching lngenmPaymentMethod, and is
            // not range-checked here.
            try
            {
                // pass reference of DataSet to get PaymentMethod populated
                blnSuccess = clsDALPaymentMethod.SelectByEnumPaymentMethod(venm, ref rdtPaymentMethod);
            }
            catch (SqlException SQLexc)
            {
                // The exception passes up with its type intact.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure deletes the rows on the database
         * with the foreign key passed
         * PARAMS:- FK of rows to delete */
        public bool DeleteRowsByFKInvoice(int vintFK)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALPaymentMethod clsDALPaymentMethod = new clsDALPaymentMethod();

            // Deletes every payment method of the invoice in one call, with no validation step.
            try
            {
                // pass FK to delete PaymentMethod rows
                blnSuccess = clsDALPaymentMethod.DeleteByFKInvoice(vintFK);
            }
            catch (SqlException SQLexc)
            {
                // Failure surfaces as the rethrown exception.
                blnSuccess = false;
                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                // Exceptions of any other type are also rethrown unchanged.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
    }
}
