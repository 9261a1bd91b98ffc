/*
 * Business-layer front for tblReportEPSPayrollStatus rows in BRASAVEL. Each method creates its own
 * DORVAVO.clsDALReportEPSPayrollStatus and returns its bool. InsertRow and UpdateRow run
 * clsReportEPSPayrollStatusValidate first and reach the DAL only on a true result. SaveRow chooses
 * update or insert by key and calls the DAL directly, so it skips that validator. The FK methods
 * read or delete rows by a company or user key. There are no fields, so calls share no state, and
 * every exception from the validator or DAL is rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
// Wraps the tblReportEPSPayrollStatus data table and has methods for Create, Read, Update, Delete (CRUD) operations
namespace BRASAVEL
{
    public class clsReportEPSPayrollStatus
    {
        #region Property Methods

        /// <summary>
        /// Reads one row by primary key into the caller's table. Because the table is a ref
        /// parameter, anything the DAL assigns to it reaches the caller. vintPK is not checked, so
        /// 0 or negative values go straight to the DAL.
        /// </summary>
        public bool GetReportEPSPayrollStatusRow(int vintPK,
                                    ref DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            // Neither catch swallows anything: both rethrow, so the caller sees every SQL or other
            // exception. A false return can only come from the DAL's result.
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.SelectRow(vintPK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Fills the table with whatever SelectRows gives back. Nothing here treats an empty result
        /// as a failure; the bool is the DAL's.
        /// </summary>
        public bool GetReportEPSPayrollStatusRows(ref DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.SelectRows(ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Deletes by primary key with no validation and no transaction. The only outcome reported
        /// is the DAL's bool.
        /// </summary>
        public bool DeleteReportEPSPayrollStatusRow(int vintPK)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {

                lblnSuccessful = lobjDALReportEPSPayrollStatus.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter. This class has no transactional delete, so this
        /// call cannot join a caller's transaction.
        /// </summary>
        public bool DeleteReportEPSPayrollStatusRows()
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.DeleteRows();
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion
        #region Insert

        /// <summary>
        /// Validate-then-insert. A false from ValidateReportEPSPayrollStatus returns false at once,
        /// leaves rintPKRowJustInserted as passed in, and keeps the validator's messages in
        /// rlsBLLMessage.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate lobjReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                // Only a true result from the validator reaches the DAL, so moving the insert
                // above this check would store rows that fail it.
                if (lobjReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes by ref so the DAL's value for it reaches the
                    // caller; only this branch passes it on.
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional insert. rcnn and rtrn pass through by ref and this class never commits or
        /// rolls back, so after a false return or an exception the caller decides the transaction's
        /// outcome.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate lobjReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                if (lobjReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Update

        /// <summary>
        /// Validate-then-update with no separate key argument; the DAL gets only the row. A
        /// validation failure returns false without any database call.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate lobjReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {

                if (lobjReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Same gate as the plain update, but the write runs inside the caller's connection and
        /// transaction. A validation failure returns before rcnn or rtrn are used.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate lobjReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {

                if (lobjReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Save

        /// <summary>
        /// Updates when lngPKReportEPSPayrollStatus is above zero, else inserts: key 12 updates,
        /// and key 0 or -1 inserts. Unlike InsertRow and UpdateRow, this calls the DAL directly, so
        /// clsReportEPSPayrollStatusValidate is not run and rlsBLLMessage is never read or written
        /// here.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            // The DAL object is created here rather than reached through InsertRow or UpdateRow,
            // which is why this path performs no validation.
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {

                if (vdrReportEPSPayrollStatus.lngPKReportEPSPayrollStatus > 0)
                {
                    // rintPKRowJustInserted is not passed on the update branch, so after an update
                    // it keeps the caller's value.
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus);
                }
                else
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule, no validation and no use of rlsBLLMessage.
        /// rcnn and rtrn reach the DAL on both branches, so inserts and updates can share one
        /// caller transaction that this method never commits or rolls back.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                if (vdrReportEPSPayrollStatus.lngPKReportEPSPayrollStatus > 0)
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = lobjDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion Save

        #region FK Methods


        /// <summary>
        /// Hands vintFK to the DAL's SelectByFKCompany and returns its bool; rows come back through
        /// the ref table. vintFK is not checked, and a key with no matching rows is left entirely
        /// to the DAL to report.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                                    ref DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.SelectByFKCompany(vintFK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// User-key counterpart of GetRowsByFKCompany, going through SelectByFKUser with the same
        /// ref table and result rules.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK,
                            ref DORVAVO.Datasets.Standard.dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.SelectByFKUser(vintFK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Passes vintFK to DeleteByFKCompany with no validation and no transaction, so this delete
        /// cannot be grouped with other writes through this class.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.DeleteByFKCompany(vintFK);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// User-key counterpart of DeleteRowsByFKCompany, also with no checks and no transaction.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALReportEPSPayrollStatus lobjDALReportEPSPayrollStatus = new DORVAVO.clsDALReportEPSPayrollStatus();
            try
            {
                lblnSuccessful = lobjDALReportEPSPayrollStatus.DeleteByFKUser(vintFK);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion FK Methods
    }
}
