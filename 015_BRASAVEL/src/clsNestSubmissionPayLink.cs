/*
 * Wraps a data-access class for NestSubmissionPayLink rows so callers get select, insert, update
 * and delete operations that each return a bool. Each method creates its own
 * clsDALNestSubmissionPayLink, forwards one call to it and returns that call's result; any
 * exception is rethrown to the caller. Insert and update first pass the row to
 * clsNestSubmissionPayLinkValidate and reach the database only when validation succeeds, with the
 * reasons collected in the caller's message list. SaveRow chooses insert or update from the row's
 * primary key and does not call the validator. The overloads that take a SqlConnection and
 * SqlTransaction pass both down to the data-access call, so that write runs inside a transaction
 * the caller manages.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so no state carries from one call to the next, and one instance can serve any
    /// number of calls in any order.
    /// </summary>
    public class clsNestSubmissionPayLink
    {
        #region Methods
        /// <summary>
        /// Passes the caller's table by ref to SelectRow, which fills it with the row whose primary
        /// key is vintPK. The bool returned is SelectRow's own result, so what a missing key
        /// returns is up to the data-access class.
        /// </summary>
        public bool GetNestSubmissionPayLinkRow(int vintPK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.SelectRow(vintPK, ref rdtNestSubmissionPayLink);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Fills rdtNestSubmissionPayLink through SelectRows with no key or filter. The table is
        /// passed by ref, so the data-access call may fill the caller's instance or replace it.
        /// </summary>
        public bool GetNestSubmissionPayLinkRows(ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.SelectRows(ref rdtNestSubmissionPayLink);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Deletes by primary key alone and returns DeleteRow's result. This method runs no
        /// validation and checks no dependent rows first.
        /// </summary>
        public bool DeleteNestSubmissionPayLinkRow(int vintPK)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.DeleteRow(vintPK);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Calls DeleteRows with no key, filter or transaction, so it is not limited to one record.
        /// Callers should treat it as a bulk operation.
        /// </summary>
        public bool DeleteNestSubmissionPayLinkRows()
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.DeleteRows();
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Inserts in a fixed order: validate, then write. When ValidateNestSubmissionPayLink
        /// returns true, the data-access insert runs and the new key comes back through
        /// rintPKRowJustInserted. Otherwise the method returns false, the messages stay in
        /// rlsBLLMessage, and rintPKRowJustInserted keeps the value the caller passed.
        /// </summary>
        public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsNestSubmissionPayLinkValidate = new clsNestSubmissionPayLinkValidate();

            try
            {
                //Validation
                if (clsNestSubmissionPayLinkValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    // No connection or transaction is passed here, so the insert runs apart from
                    // any wider unit of work. Use the overload that takes rcnn and rtrn to group
                    // it with other writes.
                    blnRet = clsDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted);
                }
                else
                {
                    // A false result from this branch means the row failed validation, not that
                    // the database failed; database failures reach the caller as exceptions
                    // instead.
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Follows the same validate-then-insert steps as the overload above, but hands rcnn and
        /// rtrn by ref to the data-access insert, so the row is written inside the caller's
        /// transaction. Opening the connection and committing or rolling back stay with the caller.
        /// </summary>
        public bool InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsNestSubmissionPayLinkValidate = new clsNestSubmissionPayLinkValidate();

            try
            {
                //Validation
                if (clsNestSubmissionPayLinkValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRet = clsDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Validates, then updates. No separate key is passed, so the record to change can only
        /// come from the key held in vdrNestSubmissionPayLink itself.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsNestSubmissionPayLinkValidate = new clsNestSubmissionPayLinkValidate();

            try
            {
                //Validation
                if (clsNestSubmissionPayLinkValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    // This update uses the data-access class's own connection handling. The
                    // overload below joins a caller's transaction.
                    blnRet = clsDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation runs first, and only a valid row is written
        /// through the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsNestSubmissionPayLinkValidate = new clsNestSubmissionPayLinkValidate();

            try
            {
                //Validation
                if (clsNestSubmissionPayLinkValidate.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRet = clsDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Chooses insert or update from the row's key without calling the validator, unlike
        /// InsertRow and UpdateRow. Nothing is added to rlsBLLMessage here, and the row reaches the
        /// data-access class as given.
        /// </summary>
        public bool SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                //-------Update if the PK is present . Insert otherwised
                if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
                {
                    // Example: with a key of 42, this branch runs and rintPKRowJustInserted keeps
                    // the value the caller passed. A key of 0 or -5 takes the insert branch below.
                    blnRet = clsDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink);
                }
                else
                {
                    // Only this branch writes rintPKRowJustInserted, so callers should read it
                    // only when the row started with a key of zero or less.
                    blnRet = clsDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted);
                }
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Same key-based choice as the SaveRow above, also without validation. Both branches pass
        /// rcnn and rtrn through, so either the insert or the update joins the caller's
        /// transaction.
        /// </summary>
        public bool SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                //-------Update if the PK is present . Insert otherwised
                if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
                {
                    blnRet = clsDALNestSubmissionPayLink.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = clsDALNestSubmissionPayLink.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Fills rdtNestSubmissionPayLink with the rows that SelectByFKNestTransaction returns for
        /// the foreign key vintFK. The bool comes straight from that call.
        /// </summary>
        public bool GetRowsByFKNestTransaction(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.SelectByFKNestTransaction(vintFK, ref rdtNestSubmissionPayLink);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Fills rdtNestSubmissionPayLink with the rows that SelectByFKPay returns for the pay key
        /// vintFK. The bool comes straight from that call.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.SelectByFKPay(vintFK, ref rdtNestSubmissionPayLink);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Deletes by the NestTransaction foreign key in one data-access call. There is no
        /// connection or transaction parameter, so it runs apart from any caller transaction.
        /// </summary>
        public bool DeleteRowsByFKNestTransaction(int vintFK)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.DeleteByFKNestTransaction(vintFK);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Deletes by the pay foreign key in one data-access call. There is no connection or
        /// transaction parameter, so it runs apart from any caller transaction.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRet = true;
            clsDALNestSubmissionPayLink clsDALNestSubmissionPayLink = new clsDALNestSubmissionPayLink();

            try
            {
                blnRet = clsDALNestSubmissionPayLink.DeleteByFKPay(vintFK);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        #endregion
    }
}
