using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALNestSubmissionEmployeeLink. It holds no state, builds a
    /// data-layer object per call, and rethrows data-layer exceptions to the caller.
    /// </summary>
    public class clsNestSubmissionEmployeeLink
    {
        /// <summary>
        /// This will return a given database row for the row in tblNestSubmissionEmployeeLink with the given PK value 
        /// provided in the calling procedure. 
        /// </summary>
        /// <param name="vintPK">The primary key to be used in the select statement</param>
        /// <param name="rdtNestSubmissionEmployeeLink">A reference to the data row returned</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetNestSubmissionEmployeeLinkRow(int vintPK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            // Stays true only if the data-layer call reports success. Any exception leaves the
            // method before the return.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Fills or replaces the caller's table by ref, with the single row for the given
                // primary key.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.SelectRow(vintPK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                // The false set just above is never seen, because the throw ends the method.
                // Callers must catch the exception.
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will return all the database rows for tblNestSubmissionEmployeeLink
        /// </summary>
        /// <param name="rdtNestSubmissionEmployeeLink">A reference to the data rows returned</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetNestSubmissionEmployeeLinkRows(ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Loads every tblNestSubmissionEmployeeLink row with no filter.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.SelectRows(ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will delete the row from tblNestSubmissionEmployeeLink with the given PK value 
        /// provided in the calling procedure. 
        /// </summary>
        /// <param name="vintPK">The primary key to be used in the delete statement</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool DeleteNestSubmissionEmployeeLinkRow(int vintPK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Deletes by primary key only, with no validation in this layer.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will delete all the rows from tblNestSubmissionEmployeeLink
        /// </summary>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool DeleteNestSubmissionEmployeeLinkRows()
        {
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Deletes every row in tblNestSubmissionEmployeeLink, with no scope or
                // confirmation in this layer.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Insert the row
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to insert</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Insert validates first. On failure it returns false with messages and no database
            // call.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objclsNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();

            try
            {
                // Messages are added to the caller's list by ref, so the list should exist before
                // the call and may hold earlier messages too.
                if (objclsNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                {
                    // The new key is written to rintPKRowJustInserted only when validation passes
                    // and the insert runs.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported by return value; only database or other
                    // runtime errors throw.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Insert the row
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to insert</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional insert. The caller owns rcnn and rtrn and must commit or roll back;
            // this method does neither.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objclsNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();

            try
            {
                if (objclsNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                {
                    // Joins the caller's transaction. The returned key stays valid only if the
                    // caller commits.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // This does not roll back the caller's transaction, so earlier statements in
                    // it remain pending.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Update the row
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to update</param>
        public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Update runs the same validator as insert, so both paths share one set of rules.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objclsNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();

            try
            {
                if (objclsNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                {
                    // The target row is identified by the key carried in the data row itself.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Update the row
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to update</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update. It validates first and leaves commit or rollback to the
            // caller.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objclsNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();

            try
            {
                if (objclsNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref, so the caller should keep
                    // using the references returned from here.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Save the row with pk=0 and Update the rows with pk >0
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to insert or update</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        public bool SaveRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow skips clsNestSubmissionEmployeeLinkValidate and writes the row as given.
            // rlsBLLMessage is never filled on this path.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Any key at or below zero is treated as new. For example, 0 inserts, while 12
                // updates row 12 without checking that it exists.
                if (vdrNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLink > 0)
                {
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this insert branch. On update it keeps
                    // the caller's value.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Save the row with pk=0 and Update the rows with pk >0
        /// </summary>
        /// <param name="vdrNestSubmissionEmployeeLink">A data row containing the values to insert or update</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool SaveRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional SaveRow. It splits insert or update on the key with no validation, and
            // the caller owns the transaction.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Only the sign of lngPKNestSubmissionEmployeeLink picks the branch, so a stale
                // positive key sends the row to update.
                if (vdrNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLink > 0)
                {
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert inside the caller's transaction. The key becomes meaningless if the
                    // caller rolls back.
                    blnSuccess = objclsDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will return all the database rows for tblNestSubmissionEmployeeLink for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to select rows for</param>
        /// <param name="rdtNestSubmissionEmployeeLink">A reference to the returned datatable</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetRowsByFKNestTransaction(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            // Loads the employee links for one NestTransaction foreign key value.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // An unmatched key may give an empty table. Whether that counts as failure is
                // decided by the data layer.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.SelectByFKNestTransaction(vintFK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will return all the database rows for tblNestSubmissionEmployeeLink for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to select rows for</param>
        /// <param name="rdtNestSubmissionEmployeeLink">A reference to the returned datatable</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            // Loads the submission links for one employee, selected by foreign key.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Uses a different foreign-key column from GetRowsByFKNestTransaction, so the same
                // integer can return unrelated rows.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.SelectByFKEmployee(vintFK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Delete the row for tblNestSubmissionEmployeeLink for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to delete rows for</param>
        public bool DeleteRowsByFKNestTransaction(int vintFK)
        {
            // Removes every link row for one NestTransaction value, not just a single row.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Runs on its own connection. There is no overload to include it in a caller's
                // transaction.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.DeleteByFKNestTransaction(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Delete the row for tblNestSubmissionEmployeeLink for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to delete rows for</param>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // Removes every link row for one employee across all submissions.
            bool blnSuccess = true;
            DORVAVO.clsDALNestSubmissionEmployeeLink objclsDALNestSubmissionEmployeeLink = new DORVAVO.clsDALNestSubmissionEmployeeLink();

            try
            {
                // Deletes only link rows in this table. Anything else tied to the employee is left
                // to other code.
                blnSuccess = objclsDALNestSubmissionEmployeeLink.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
    }
}
