using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALPensionSyncTransaction. Every method makes a new DAL
    /// object per call, so no state is kept between calls. Database and other exceptions are passed
    /// on to the caller rather than turned into a false return.
    /// </summary>
    public class clsPensionSyncTransaction
    {
        /// <summary>
        /// Gets the dstPensionSyncTransaction.tblPensionSyncTransaction rows of a company.
        /// </summary>
        /// <param name="vintPK">The PK of the company.</param>
        /// <param name="rdtPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransaction data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPensionSyncTransactionRowByPKCompany(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            // Starts true and is overwritten by the DAL result. It ends false only when validation
            // fails, because a caught exception is rethrown before the return is reached.
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // The table is passed by ref, so the DAL fills the caller's table, or may replace
                // it, with the rows for this company.
                blnRetValue = clsDALPensionSyncTransaction.SelectRowByPKCompany(vintPK, ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                // Rethrowing with "throw exc" resets the stack trace to this method. The
                // assignment above has no effect on the caller, because control leaves here by the
                // throw.
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Gets the pending dstPensionSyncTransaction.tblPensionSyncTransaction rows of a company and pay period.
        /// </summary>
        /// <param name="rdtPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransaction data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPendingPensionSyncTransactionByCompanyPayPeriod(int vintPKCompany, int vintPayWM, int vintFKLUPayFrequency, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Rows are picked by company, pay week/month number and pay frequency. Which rows
                // count as pending is decided by the DAL query, not here.
                blnRetValue = clsDALPensionSyncTransaction.SelectPendingPensionSyncTransactionByCompanyPayPeriod(vintPKCompany, vintPayWM, vintFKLUPayFrequency, ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Gets the pending dstPensionSyncTransaction.tblPensionSyncTransaction rows of a company by status and destination.
        /// </summary>
        /// <param name="rdtPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransaction data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPendingPensionSyncTransactionByCompanyStatusAndDestination(int vintPKCompany, int vintStatus, int vintDestination, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Status and destination are plain ints here, so this method passes them on
                // unchecked and any range check falls to the DAL or the database.
                blnRetValue = clsDALPensionSyncTransaction.SelectPendingPensionSyncTransactionByCompanyStatusAndDestination(vintPKCompany, vintStatus, vintDestination, ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Gets the dstxPensionSyncPayPeriodTransaction.spxSelectPensionSyncTransactionByStatus data table.
        /// </summary>
        /// <param name="rdtPensionSyncTransaction">The dstxPensionSyncPayPeriodTransaction.spxSelectPensionSyncTransactionByStatus data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPensionSyncTransactionByStatus(int vintenmStatus, ref dstxPensionSyncPayPeriodTransaction.spxSelectPensionSyncTransactionByStatusDataTable rdtPensionSyncTransaction)
        {
            // The result table is the extended spxSelectPensionSyncTransactionByStatus shape, not
            // tblPensionSyncTransaction, so callers must pass that table type.
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Only a status is passed, with no company, so the selection is not limited to one
                // company by this method.
                blnRetValue = clsDALPensionSyncTransaction.SelectPendingPensionSyncTransactionByStatus(vintenmStatus, ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Update PensionSyncTransaction Membership SubmissionSuccessCount by one.
        /// </summary>
        /// <param name="vintPKPensionSyncTransaction">The PKPensionSyncTransaction.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdatePensionSyncMembershipSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Per the summary this adds one to the membership SubmissionSuccessCount. Calling
                // it twice for one submission would count that submission twice.
                blnRetValue = clsDALPensionSyncTransaction.UpdatePensionSyncMembershipSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Update PensionSyncTransaction Contribution SubmissionSuccessCount by one.
        /// </summary>
        /// <param name="vintPKPensionSyncTransaction">The PKPensionSyncTransaction.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdatePensionSyncContributionSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Per the summary this adds one to the contribution SubmissionSuccessCount. It is
                // kept apart from the membership count, so each kind of submission is recorded on
                // its own.
                blnRetValue = clsDALPensionSyncTransaction.UpdatePensionSyncContributionSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Gets a row of data from the dstPensionSyncTransaction.tblPensionSyncTransaction data table based on the primary key.
        /// </summary>
        /// <param name="vintPK">The PK of the row to select.</param>
        /// <param name="rdtPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransaction data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPensionSyncTransactionRow(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                blnRetValue = clsDALPensionSyncTransaction.SelectRow(vintPK, ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Gets the entire dstPensionSyncTransaction.tblPensionSyncTransaction data table.
        /// </summary>
        /// <param name="rdtPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransaction data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPensionSyncTransactionRows(ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Reads every row in the table, with no company filter.
                blnRetValue = clsDALPensionSyncTransaction.SelectRows(ref rdtPensionSyncTransaction);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Deletes a row.
        /// </summary>
        /// <param name="vintPK">The PK of the dstPensionSyncTransaction.tblPensionSyncTransaction row to delete.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean DeletePensionSyncTransactionRow(int vintPK)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Deletes by primary key with no validation first.
                blnRetValue = clsDALPensionSyncTransaction.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Deletes all the data in the dstPensionSyncTransaction.tblPensionSyncTransaction table.
        /// </summary>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean DeletePensionSyncTransactionRows()
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Removes every row in the table for all companies, with no filter and no
                // confirmation here.
                blnRetValue = clsDALPensionSyncTransaction.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Inserts a row into dstPensionSyncTransaction.tblPensionSyncTransaction.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to insert.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
            clsPensionSyncTransactionValidate clsPensionSyncTransactionValidate = new clsPensionSyncTransactionValidate();

            try
            {
                // Validation comes first. When it fails, nothing is written, the messages go into
                // rlsBLLMessage and the method returns false without throwing.
                if (clsPensionSyncTransactionValidate.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set by the DAL, and only on this path. It is left
                    // unchanged when validation fails.
                    blnRetValue = clsDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Inserts a row into dstPensionSyncTransaction.tblPensionSyncTransaction.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to insert.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
            clsPensionSyncTransactionValidate clsPensionSyncTransactionValidate = new clsPensionSyncTransactionValidate();

            try
            {
                if (clsPensionSyncTransactionValidate.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage))
                {
                    // Uses the caller's connection and transaction. Commit, rollback and closing
                    // stay with the caller, and an exception here leaves the transaction open for
                    // the caller to roll back.
                    blnRetValue = clsDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Updates a row in dstPensionSyncTransaction.tblPensionSyncTransaction.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to update.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
            clsPensionSyncTransactionValidate clsPensionSyncTransactionValidate = new clsPensionSyncTransactionValidate();

            try
            {
                // Same validate-then-write rule as InsertRow, so an invalid row is never sent to
                // UpdateRow.
                if (clsPensionSyncTransactionValidate.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Updates a row in dstPensionSyncTransaction.tblPensionSyncTransaction.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to update.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
            clsPensionSyncTransactionValidate clsPensionSyncTransactionValidate = new clsPensionSyncTransactionValidate();

            try
            {
                if (clsPensionSyncTransactionValidate.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction, so the update is only lasting once the
                    // caller commits.
                    blnRetValue = clsDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Saves a row.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to save.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean SaveRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // A key above zero means the row already exists and is updated. Zero or a negative
                // key means a new row, which is inserted. Unlike InsertRow and UpdateRow, this
                // method does not validate, and rlsBLLMessage is never filled.
                if (vdrPensionSyncTransaction.lngPKPensionSyncTransaction > 0)
                {
                    blnRetValue = clsDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction);
                }
                else
                {
                    // Only the insert branch sets rintPKRowJustInserted. After an update it keeps
                    // whatever value the caller passed in.
                    blnRetValue = clsDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Saves a row.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">The dstPensionSyncTransaction.tblPensionSyncTransactionRow that contains the data to save.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean SaveRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPensionSyncTransaction clsDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

            try
            {
                // Same key test as the other SaveRow, so a row with key 0 goes to the
                // transactional insert and a row with key 5 goes to the transactional update.
                // There is no validation on either branch.
                if (vdrPensionSyncTransaction.lngPKPensionSyncTransaction > 0)
                {
                    blnRetValue = clsDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


    }
}
