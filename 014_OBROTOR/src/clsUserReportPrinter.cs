/*
 * Business-layer wrapper around clsDALUserReportPrinter for user-report-printer rows. Every method
 * builds a fresh data-layer object, forwards its arguments and returns the data layer's boolean.
 * Insert and update first run clsUserReportPrinterValidate and skip the database call when it
 * fails; SaveRow picks insert or update from the row's key. Each write has an overload that passes
 * the caller's SqlConnection and SqlTransaction through by ref, so several saves can share one
 * transaction; this class itself never commits or rolls it back. The class has no fields, so calls
 * share no state.
 */
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsUserReportPrinter
    {
        #region GetRow
        /// <summary>
        /// Delegates to SelectRow with the key and the caller's table, and returns its result
        /// unchanged.
        /// </summary>
        public bool GetUserReportPrinterRow(int vintPK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            // A new data-layer object is created for each call; none is kept on the instance.
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.SelectRow(vintPK, ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                // The exception is rethrown right after this, so a database or other error reaches
                // the caller as an exception. A false return comes only from the data layer
                // itself, and the same holds for every method in this class.
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            // Reached only when no exception occurred, holding the data layer's answer.
            return blnSuccess;
        }
        #endregion GetRow

        #region GetRows
        /// <summary>
        /// Delegates to SelectRows with the caller's table; no filter is applied at this layer.
        /// </summary>
        public bool GetUserReportPrinterRows(ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.SelectRows(ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion GetRows

        #region DeleteRow
        /// <summary>
        /// Passes vintPK straight to DeleteRow with no existence check or validation first.
        /// </summary>
        public bool DeleteUserReportPrinterRow(int vintPK)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.DeleteRow(vintPK);
            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion DeleteRow

        #region DeleteRows
        /// <summary>
        /// No key or filter is passed to the data layer's DeleteRows, so which rows are removed is
        /// decided entirely there.
        /// </summary>
        public bool DeleteUserReportPrinterRows()
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.DeleteRows();
            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion DeleteRows

        #region InsertRow
        /// <summary>
        /// Validates, then inserts. The new key comes back in rintPKRowJustInserted only when
        /// validation passes and the data layer writes it; otherwise the ref value stays as the
        /// caller passed it.
        /// </summary>
        public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();
            // The validator is also created per call, and the caller's message list is handed to
            // it by ref.
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();

            try
            {

                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    blnSuccess = objDataAccessLayer.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without touching the database; any
                    // reasons the validator recorded are in rlsBLLMessage.
                    blnSuccess = false;
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same steps as the InsertRow above, but the insert runs on the caller's connection and
        /// transaction, so it joins work already in progress.
        /// </summary>
        public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();

            try
            {

                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    blnSuccess = objDataAccessLayer.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion InsertRow

        #region UpdateRow
        /// <summary>
        /// Validates, then updates; a failed validation returns false with no database call. No new
        /// key is produced, so there is no key parameter.
        /// </summary>
        public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();

            try
            {

                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    blnSuccess = objDataAccessLayer.UpdateRow(vdrUserReportPrinter);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the caller's connection and transaction go to the data
        /// layer by ref.
        /// </summary>
        public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();
            clsUserReportPrinterValidate objUserReportPrinterValidate = new clsUserReportPrinterValidate();

            try
            {

                if (objUserReportPrinterValidate.ValidateUserReportPrinter(vdrUserReportPrinter, ref rlsBLLMessage))
                {
                    blnSuccess = objDataAccessLayer.UpdateRow(vdrUserReportPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion UpdateRow

        #region SaveRow
        /// <summary>
        /// Chooses the operation from the row's key: a key above zero means an existing row, and
        /// anything else means a new one.
        /// </summary>
        public bool SaveRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

                // Example: a key of 17 goes to UpdateRow and leaves rintPKRowJustInserted
                // unchanged. A key of 0, or any negative value, goes to InsertRow, which may set
                // it to the new key.
                if (vdrUserReportPrinter.lngPKUserReportPrinter > 0)
                {
                    blnSuccess = this.UpdateRow(vdrUserReportPrinter, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Makes the same choice as the SaveRow above, but both branches use the transactional
        /// overloads, so the insert or update runs inside the caller's transaction.
        /// </summary>
        public bool SaveRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {

                if (vdrUserReportPrinter.lngPKUserReportPrinter > 0)
                {
                    blnSuccess = this.UpdateRow(vdrUserReportPrinter, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrUserReportPrinter, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion SaveRow

        #region VariousSelects
        /// <summary>
        /// Selects rows by report key through SelectByFKReport. The printer and user variants below
        /// differ only in which data-layer query they call.
        /// </summary>
        public bool GetRowsByFKReport(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.SelectByFKReport(vintFK, ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same pattern, keyed on the printer through SelectByFKPrinter.
        /// </summary>
        public bool GetRowsByFKPrinter(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.SelectByFKPrinter(vintFK, ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same pattern, keyed on the user through SelectByFKUser.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.SelectByFKUser(vintFK, ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion VariousSelects

        // DeleteRows

        #region DeleteRowsByFKReport
        public bool DeleteRowsByFKReport(int vintFK)
        {

            // DeleteRowsByFKReport hands the report key to DeleteByFKReport without validation or
            // a check that matching rows exist.
            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.DeleteByFKReport(vintFK);
            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion DeleteRowsByFKReport

        #region DeleteRowsByFKPrinter
        /// <summary>
        /// Same as the report-key delete, but uses the printer key.
        /// </summary>
        public bool DeleteRowsByFKPrinter(int vintFK)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.DeleteByFKPrinter(vintFK);
            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion DeleteRowsByFKPrinter

        #region DeleteRowsByFKUser
        /// <summary>
        /// Same as the report-key delete, but uses the user key.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                blnSuccess = objDataAccessLayer.DeleteByFKUser(vintFK);
            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion DeleteRowsByFKUser

        #region VariousSelects
        /// <summary>
        /// Selects by report key and user key together.
        /// </summary>
        public bool GetRowByFKReportandFKUser(int vintFKReport, int vintFKUser, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
        {

            bool blnSuccess = true;
            clsDALUserReportPrinter objDataAccessLayer = new clsDALUserReportPrinter();

            try
            {

                // The two keys go to the data layer in report-then-user order, so a caller that
                // swaps the arguments sends the user key as the report key.
                blnSuccess = objDataAccessLayer.SelectByFKReportandFKUser(vintFKReport, vintFKUser, ref rdtUserReportPrinter);

            }

            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion VariousSelects

    }
}
