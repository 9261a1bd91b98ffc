/*
 * Business-layer access to NEST transaction records. Each method builds its own
 * clsDALNestTransaction, forwards filters such as company, status, submission type, tax period,
 * acknowledgement ID or creation date, and returns the data layer's boolean while filling a
 * caller-owned typed table by ref. InsertRow and UpdateRow run clsNestTransactionValidate first
 * and return false if it fails, whereas SaveRow picks update or insert from the row's key and
 * calls the data layer directly. GetLastSuccessfulNESTTransactionDateByType builds on another
 * query method to read one date. Exceptions are rethrown rather than reported as false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen;
using GalneRen.Pensions;
using GalneRen.Pensions.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; every method creates its collaborators per call, so instances share no state.
    /// </summary>
    public class clsNestTransaction
    {
        /// <summary>
        /// Fills rdtNESTTransaction with the stored-procedure result for the status vlngenmStatus,
        /// with no company key passed; the overload below adds vlngFKCompany. The one-line catch
        /// blocks behave like the others in this class: they rethrow, so errors reach the caller as
        /// exceptions.
        /// </summary>
        public bool GetNESTTransactionRowsByStatus(
            ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNESTTransaction
            , int vlngenmStatus)
        {
            bool lblnResult = true;
            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectRowsNESTTransactionByStatus(ref rdtNESTTransaction, vlngenmStatus);
            }
            catch (SqlException lSqlEx) { lblnResult = false; throw lSqlEx; }
            catch (Exception lEx) { lblnResult = false; throw lEx; }

            return lblnResult;
        }

        /// <summary>
        /// Same status query narrowed by vlngFKCompany. It fills the same stored-procedure table
        /// type as the status-only overload, so callers can switch between the two without changing
        /// the table they pass.
        /// </summary>
        public bool GetNESTTransactionRowsByStatus(
            ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNESTTransaction
            , int vlngFKCompany
            , int vlngenmStatus)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectRowsNESTTransactionByStatus(
                       ref rdtNESTTransaction
                       , vlngFKCompany
                       , vlngenmStatus);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Fills rdtNestTransaction with the records matching an acknowledgement ID, which is
        /// passed unchanged to SelectByAcknowledgementID.
        /// </summary>
        public bool GetRowsByAcknowledgementID(int vintAcknowledgementID, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectByAcknowledgementID(vintAcknowledgementID, ref rdtNestTransaction);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Selects records for one company, tax period and pay frequency. None of the three values
        /// is range-checked here, so a period of 0 or a negative number reaches the data layer
        /// unchanged.
        /// </summary>
        public bool GetRowsByTaxPeriod(int vintPKCompany, int vintTaxPeriod, int vlngFKLUPayFrequency, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectByTaxPeriod(vintPKCompany, vintTaxPeriod, vlngFKLUPayFrequency, ref rdtNestTransaction);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }


            return lblnResult;
        }

        /// <summary>
        /// Takes the submission type and status as enums and forwards them to the data layer. Only
        /// a general Exception catch is present, and it rethrows, so the result is false only when
        /// the data layer itself returns false.
        /// </summary>
        public bool GetRowsByCompanyAndSubmissionTypeAndStatus(int vlngPKCompany,
                                                               NESTSubmissionType vintenmSubmissionType, 
                                                               NESTSubmissionStatus vintSubmissionStatus, 
                                                               ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;
            clsDALNestTransaction lobjNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjNestTransaction.SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatus(ref rdtNestTransaction, vlngPKCompany, vintenmSubmissionType, vintSubmissionStatus);
            }
            catch (Exception lEx)
            {
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Adds a creation date to the company, type and status filter. vdtmDateCreated is
        /// forwarded as a full DateTime, without truncation here.
        /// </summary>
        public bool GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(int vlngPKCompany,
                                                     NESTSubmissionType vintenmSubmissionType,
                                                     NESTSubmissionStatus vintSubmissionStatus,
                                                     ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction,
                                                     DateTime vdtmDateCreated)
        {
            bool lblnResult = true;
            clsDALNestTransaction lobjNestTransaction = new clsDALNestTransaction();

            try
            {
                 lblnResult = lobjNestTransaction.SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated(ref rdtNestTransaction, vlngPKCompany, vintenmSubmissionType, vintSubmissionStatus, vdtmDateCreated);
            }
            catch (Exception lEx)
            {
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Finds a transaction date for a company and submission type. It reuses
        /// GetRowsByCompanyAndSubmissionTypeAndStatus through a new instance of this class, with
        /// the status fixed to Successful.
        /// </summary>
        public bool GetLastSuccessfulNESTTransactionDateByType(NESTSubmissionType vintenmSubmissionType, int vlngPKCompany, ref DateTime rdtmLastTransactionDate)
        {
            bool lblnResult = true;

            clsNestTransaction lobjNestTransaction = new clsNestTransaction();
            // A local table receives the rows, so the caller only ever sees the single date and
            // not the records.
            dstNestTransaction.tblNestTransactionDataTable ldtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow ldrNestTransaction;

            try
            {
               
                if (lobjNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(vlngPKCompany, vintenmSubmissionType, NESTSubmissionStatus.Successful, ref ldtbNestTransaction))
                {
                    // The date comes from dtmExpectedCompletionTime on the first row of the filled
                    // table, so which transaction counts as the last one depends on the row order
                    // the data layer produces. If the query returns false, rdtmLastTransactionDate
                    // is left as passed and the method returns false.
                    ldrNestTransaction = (dstNestTransaction.tblNestTransactionRow)ldtbNestTransaction.Rows[0];
                    rdtmLastTransactionDate = ldrNestTransaction.dtmExpectedCompletionTime;
                }
                else
                {
                    lblnResult = false;
                }

            }
            catch (Exception lEx)
            {
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Same type-and-status filter as the company version, but with no company key passed. The
        /// data-layer call takes the table first, then type, then status.
        /// </summary>
        public bool GetRowsBySubmissionTypeAndStatus(NESTSubmissionType vintenmSubmissionType, NESTSubmissionStatus vintSubmissionStatus, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;
            clsDALNestTransaction lobjNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjNestTransaction.SelectRowsNestTransactionByStatusAndType(ref rdtNestTransaction, vintenmSubmissionType,vintSubmissionStatus);
            }
            catch (Exception lEx)
            {
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Reads the one record keyed by vintPK into rdtNestTransaction.
        /// </summary>
        public bool GetNestTransactionRow(int vintPK, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectRow(vintPK, ref rdtNestTransaction);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Loads every record of the table through the data layer's SelectRows.
        /// </summary>
        public bool GetNestTransactionRows(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectRows(ref rdtNestTransaction);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Deletes one record by key; no validation or dependency check runs first.
        /// </summary>
        public bool DeleteNestTransactionRow(int vintPK)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.DeleteRow(vintPK);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Deletes every record in the table through the data layer in one call.
        /// </summary>
        public bool DeleteNestTransactionRows()
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.DeleteRows();
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Validates before inserting. A failed ValidateNestTransaction leaves the database
        /// untouched, returns false and leaves its messages in rlsBLLMessage. On success,
        /// rintPKRowJustInserted receives the new key from the data layer.
        /// </summary>
        public bool InsertRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate lobjValidate = new clsNestTransactionValidate();

            try
            {
                if (lobjValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Transactional insert: rcnn and rtrn are passed by ref to the data layer, and this method
        /// never commits, rolls back or closes them.
        /// </summary>
        public bool InsertRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate lobjValidate = new clsNestTransactionValidate();

            try
            {
                if (lobjValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Updates only after validation succeeds; otherwise it returns false with the messages in
        /// rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate lobjValidate = new clsNestTransactionValidate();

            try
            {
                if (lobjValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALNestTransaction.UpdateRow(vdrNestTransaction);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Transactional update on the caller's connection and transaction, with the same
        /// validation gate as the plain UpdateRow.
        /// </summary>
        public bool UpdateRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate lobjValidate = new clsNestTransactionValidate();

            try
            {
                if (lobjValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALNestTransaction.UpdateRow(vdrNestTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Unlike InsertRow and UpdateRow in this class, this calls the data layer directly with no
        /// validation step. A row with lngPKNestTransaction 40 is updated and rintPKRowJustInserted
        /// keeps the caller's value, while a key of 0 or below is inserted and sets it.
        /// </summary>
        public bool SaveRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                if (vdrNestTransaction.lngPKNestTransaction > 0)
                {
                    lblnResult = lobjDALNestTransaction.UpdateRow(vdrNestTransaction);
                }
                else
                {
                    lblnResult = lobjDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }
        /// <summary>
        /// Transactional counterpart with the same key rule and likewise no validation. The
        /// caller's rcnn and rtrn go to whichever write the key selects.
        /// </summary>
        public bool SaveRow(
            dstNestTransaction.tblNestTransactionRow vdrNestTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                if (vdrNestTransaction.lngPKNestTransaction > 0)
                {
                    lblnResult = lobjDALNestTransaction.UpdateRow(vdrNestTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = lobjDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }

            return lblnResult;
        }

        /// <summary>
        /// Fills rdtNestTransaction with the records whose company foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.SelectByFKCompany(vintFK, ref rdtNestTransaction);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }


            return lblnResult;
        }
        /// <summary>
        /// Removes the records for the company keyed by vintFK in one data-layer call and returns
        /// its result. Nothing is checked beforehand.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool lblnResult = true;

            clsDALNestTransaction lobjDALNestTransaction = new clsDALNestTransaction();

            try
            {
                lblnResult = lobjDALNestTransaction.DeleteByFKCompany(vintFK);
            }
            catch (SqlException lSqlEx)
            {
                lblnResult = false;
                throw lSqlEx;
            }
            catch (Exception lEx)
            {
                lblnResult = false;
                throw lEx;
            }


            return lblnResult;
        }
    }
}
