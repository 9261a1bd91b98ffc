using System;
using System.Data.SqlClient;
using QUAVOLIX;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.DataConstraints;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Resources;
using DraleRix.Objects;

namespace OBROTOR
{
    /// <summary>
    /// Business-layer wrapper over clsDALPayASPP. Each method makes a new data-access object per
    /// call and holds no state between calls.
    /// </summary>
    public class clsPayASPP
    {
        /// <summary>
        /// Fills rdtPayASPP with the row whose key is vintPK. The result is whatever SelectRow
        /// returns.
        /// </summary>
        public bool GetPayASPPRow(
            int vintPK,
            ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's SelectRow() with the given params
            // Catch errors
            try
            {
                // The table is passed by ref, so SelectRow decides what rdtPayASPP holds when this
                // returns.
                blnReturnValue = clsDALPayASPPObject.SelectRow(
                    vintPK, ref rdtPayASPP);
            }
            catch (SqlException SQLExceptionError)
            {
                // Setting false here has no effect on the caller, because the exception is
                // rethrown and nothing is returned.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                // Any other error is passed on to the caller in the same way. This method never
                // turns an exception into a false result.
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Fills rdtPayASPP with every row that SelectRows returns. No filter is applied here.
        /// </summary>
        public bool GetPayASPPRows(
            ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's SelectRows() with the given params
            // Catch errors
            try
            {
                // An empty result depends on SelectRows. This wrapper adds no check of its own.
                blnReturnValue = clsDALPayASPPObject.SelectRows(
                    ref rdtPayASPP);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Deletes the single row keyed by vintPK. It runs no validation and asks for no
        /// confirmation first.
        /// </summary>
        public bool DeletePayASPPRow(int vintPK)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's DeleteRow()
            // with the given params
            // Catch errors
            try
            {
                // The result is only what DeleteRow returns. A key that matches no row is not
                // treated specially here.
                blnReturnValue = clsDALPayASPPObject.DeleteRow(vintPK);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Removes every row that DeleteRows covers. There is no filter and no validation.
        /// </summary>
        public bool DeletePayASPPRows()
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's DeleteRows()
            // with the given params
            // Catch errors
            try
            {
                blnReturnValue = clsDALPayASPPObject.DeleteRows();
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Validates first and writes only if validation passes. rlsBLLMessage collects the
        /// validator's messages.
        /// </summary>
        public bool InsertRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();
            // Create a validator object
            clsPayASPPValidate clsPayASPPValidateObject = new clsPayASPPValidate();

            // Attempt to call DALPayASPP's InsertRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsPayASPPValidateObject.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is filled in by InsertRow. It is left as it was when
                    // validation fails.
                    blnReturnValue = clsDALPayASPPObject.InsertRow(vdrPayASPP, ref rintPKRowJustInserted);
                }
                // Validator failed
                else
                {
                    // A failed validation returns false without throwing. The reasons are the
                    // messages in rlsBLLMessage.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Same as the plain InsertRow, but it writes on the caller's connection and transaction.
        /// Commit and rollback stay with the caller.
        /// </summary>
        public bool InsertRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();
            // Create a validator object
            clsPayASPPValidate clsPayASPPValidateObject = new clsPayASPPValidate();

            // Attempt to call DALPayASPP's InsertRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsPayASPPValidateObject.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref into the DAL call, so the
                    // caller keeps them.
                    blnReturnValue = clsDALPayASPPObject.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                // Validator failed
                else
                {
                    // Nothing touches the transaction when validation fails. The caller decides
                    // whether to roll back.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }



        /// <summary>
        /// Validates the row, then updates it. The row's key picks the record inside UpdateRow.
        /// </summary>
        public bool UpdateRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();
            // Create a validator object
            clsPayASPPValidate clsPayASPPValidateObject = new clsPayASPPValidate();

            // Attempt to call DALPayASPP's UpdateRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsPayASPPValidateObject.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    // Runs only after the validator accepts the row.
                    blnReturnValue = clsDALPayASPPObject.UpdateRow(vdrPayASPP);
                }
                // Validator failed
                else
                {
                    // Returns false with the messages in rlsBLLMessage. No exception is raised for
                    // invalid data.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Transactional form of UpdateRow. The caller owns rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();
            // Create a validator object
            clsPayASPPValidate clsPayASPPValidateObject = new clsPayASPPValidate();

            // Attempt to call DALPayASPP's UpdateRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsPayASPPValidateObject.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction. It is committed only if the
                    // caller commits.
                    blnReturnValue = clsDALPayASPPObject.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                // Validator failed
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Inserts or updates depending on the key. No validator runs here, unlike InsertRow and
        /// UpdateRow, and rlsBLLMessage is left untouched.
        /// </summary>
        public bool SaveRow(dstPayASPP.tblPayASPPRow vdrPayASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();


            // Attempt to call DALPayASPP's UpdateRow() or InsertRow()
            // for the insert or update that takes
            // a row as a param
            // Catch errors
            try
            {
                // If it's a positive number, update
                if (vdrPayASPP.lngPKPayASPP > 0)
                {
                    // Record exists, update
                    blnReturnValue = clsDALPayASPPObject.UpdateRow(vdrPayASPP);
                }
                // Otherwise, insert
                else
                {
                    // Record doesn't already exist, insert
                    blnReturnValue = clsDALPayASPPObject.InsertRow(vdrPayASPP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLExceptionError)
            {
                // Errors from either branch end up here and are rethrown to the caller.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Transactional insert-or-update. The same key rule applies, and there is no validation.
        /// </summary>
        public bool SaveRow(dstPayASPP.tblPayASPPRow vdrPayASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's UpdateRow() or InsertRow()
            // for the insert or update that takes
            // a row as a param
            // Catch errors
            try
            {
                // If it's a positive number, update
                if (vdrPayASPP.lngPKPayASPP > 0)
                {
                    // Record exists, update
                    blnReturnValue = clsDALPayASPPObject.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                // Otherwise, insert
                else
                {
                    // Record doesn't already exist, insert
                    blnReturnValue = clsDALPayASPPObject.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExceptionError)
            {
                // The caller's transaction is not rolled back here. The exception alone reaches
                // the caller.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }



        /// <summary>
        /// Fills rdtPayASPP with the rows whose foreign key to the pay record equals vintFK.
        /// </summary>
        public bool GetRowsByFKPay(
            int vintFK,
            ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's SelectByFKPay() with the given params
            // Catch errors
            try
            {
                // What counts as a match is defined by SelectByFKPay.
                blnReturnValue = clsDALPayASPPObject.SelectByFKPay(
                    vintFK, ref rdtPayASPP);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Deletes every row linked to the pay record vintFK. There is no validation.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALPayASPP clsDALPayASPPObject = new clsDALPayASPP();

            // Attempt to call DALPayASPP's DeleteByFKPay()
            // with the given params
            // Catch errors
            try
            {
                // Zero matching rows is handled by DeleteByFKPay, not here.
                blnReturnValue = clsDALPayASPPObject.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }

    }
}
