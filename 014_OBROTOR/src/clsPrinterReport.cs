/*
 * Wraps the PrinterReport data-access class clsDALPrinterReport for select, delete, insert, update
 * and save. Each public method creates its own clsDALPrinterReport, forwards its arguments, and
 * returns that call's bool, so no state is kept between calls. InsertRow and UpdateRow first run
 * clsPrinterReportValidate.ValidatePrinterReport and reach the database only when it returns true.
 * SaveRow picks update or insert from the sign of the row's key. Overloads taking a SqlConnection
 * and SqlTransaction pass them through unchanged, and each catch block rethrows, so failures reach
 * the caller as exceptions rather than as a false return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using GalneRen;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    #region dstPrinterReport

    /// <summary>
    /// Class for encapsulating PrinterReport_
    /// </summary>
    public class clsPrinterReport
    {



        #region Functions

        #region Select Methods

        /// <summary>
        /// Method that calls local select and output strongly typed dataset.
        /// </summary>
        public bool GetPrinterReportRow(int vintPK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {

            // The data layer's result replaces this value; the rows themselves come back through
            // rdtPrinterReport, which is passed by ref so SelectRow can fill or replace the
            // caller's table.
            bool blnReturn = true;

            // A fresh data-access object per call, so nothing is shared between this and the other
            // methods.
            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // vintPK picks the single record; the bool is exactly what SelectRow reports.
                blnReturn = clsDALPrinterReport.SelectRow(vintPK, ref rdtPrinterReport);
            }
            catch (SqlException ex)
            {
                // SqlException gets its own catch but the same handling as any other exception:
                // the flag is cleared and the exception rethrown, so the return below is not
                // reached.
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that calls local overloaded selectrows code.
        /// </summary>
        public bool GetPrinterReportRows(ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // No key or filter is passed, so which rows fill rdtPrinterReport is decided
                // entirely by SelectRows.
                blnReturn = clsDALPrinterReport.SelectRows(ref rdtPrinterReport);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        #endregion Select Methods

        #region Delete Methods

        /// <summary>
        /// Method that overloads local deleterow code.
        /// </summary>
        public bool DeletePrinterReportRow(int vintPK)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Deletes by key vintPK; success or failure is whatever DeleteRow returns, so a
                // missing key is handled there.
                blnReturn = clsDALPrinterReport.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that overloads local deleterows code.
        /// </summary>
        public bool DeletePrinterReportRows()
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Takes no argument, so the scope of this delete is set wholly by DeleteRows;
                // callers should treat it as acting on the whole table as the data layer sees it.
                blnReturn = clsDALPrinterReport.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Delete Methods

        #region Insert Methods

        /// <summary>
        /// Method that calls local validation and inserts PrinterReport_
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();
            // The validator is created next to the data object so it can be consulted before any
            // write.
            clsPrinterReportValidate clsPrinterReportValidate = new clsPrinterReportValidate();

            try
            {
                //Local validation (ensures record is valid before attempted add)
                if (clsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    // Reached only when validation passes; the new record's key comes back through
                    // rintPKRowJustInserted.
                    blnReturn = clsDALPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed: nothing is written, false is returned,
                    // rintPKRowJustInserted keeps its incoming value, and whatever the validator
                    // added to rlsBLLMessage stays with the caller.
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Method that calls local overloaded insertrow code.
        /// NOTE: This method will be used by the DB portability functionality called only by initialisation form and not the client app
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Same flow as the plain InsertRow, but the write runs on the caller's connection and
            // transaction.
            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate clsPrinterReportValidate = new clsPrinterReportValidate();

            try
            {
                //Local validation (ensures record is valid before attempted add)
                if (clsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction go through by ref; this method
                    // neither opens, commits nor rolls back, so that is left to the code that owns
                    // the transaction.
                    blnReturn = clsDALPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // On a failed check the transaction is not touched, so the caller decides
                    // whether to roll back.
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        #endregion Insert Methods

        #region Update Methods

        /// <summary>
        /// Method that calls local validation and updates PrinterReport_
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate clsPrinterReportValidate = new clsPrinterReportValidate();

            try
            {
                //Local validation (ensures record is valid before attempted update)
                if (clsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    // The whole row is passed; unlike DeletePrinterReportRow there is no separate
                    // key argument, so the row's own values identify the record.
                    blnReturn = clsDALPrinterReport.UpdateRow(vdrPrinterReport);
                }
                else
                {
                    // Rejected rows are not written; the caller reads rlsBLLMessage for whatever
                    // the validator recorded.
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Method that calls local overloaded updaterow code.
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate clsPrinterReportValidate = new clsPrinterReportValidate();

            try
            {
                //Local validation (ensures record is valid before attempted update)
                if (clsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    // Validated update inside the caller's transaction, with connection and
                    // transaction passed through by ref.
                    blnReturn = clsDALPrinterReport.UpdateRow(vdrPrinterReport, ref rcnn, ref rtrn);
                }
                else
                {
                    // Nothing is sent to the database, so an open transaction stays as the caller
                    // left it.
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Update Methods

        #region Save

        /// <summary>
        /// Method that outputs the PK of the record just added and also referenced by the callee data row object.
        /// </summary>
        public bool SaveRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            // Only a data-access object is created here, with no validator, unlike InsertRow and
            // UpdateRow.
            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // A key above zero is treated as an existing record and updated; zero or a
                // negative key is inserted. Example: lngPKPrinterReport = 12 goes to UpdateRow and
                // leaves rintPKRowJustInserted unchanged, while 0 goes to InsertRow, which returns
                // the new key there. Both branches call the data layer directly, so
                // ValidatePrinterReport is not run and rlsBLLMessage is not written.
                if (vdrPrinterReport.lngPKPrinterReport > 0)
                {
                    //do update
                    blnReturn = clsDALPrinterReport.UpdateRow(vdrPrinterReport);
                }
                else
                {
                    //do insert
                    blnReturn = clsDALPrinterReport.InsertRow(vdrPrinterReport, ref  rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                // Any failure from either branch is rethrown after the flag is cleared.
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that outputs the PK of the record just added and also referenced by the callee data row object.
        /// </summary>
        public bool SaveRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            // As in the plain SaveRow, no validator is created, so rows go straight to the data
            // layer.
            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Same key test as the plain SaveRow, with both branches using the caller's
                // connection and transaction; for example a key of 5 updates within that
                // transaction, and 0 inserts and returns the new key through
                // rintPKRowJustInserted.
                if (vdrPrinterReport.lngPKPrinterReport > 0)
                {
                    //do update
                    blnReturn = clsDALPrinterReport.UpdateRow(vdrPrinterReport, ref rcnn, ref rtrn);
                }
                else
                {
                    //do insert
                    blnReturn = clsDALPrinterReport.InsertRow(vdrPrinterReport, ref  rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                // Rethrown so the owner of rtrn can decide whether to roll back.
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Save

        #region Select FK Methods


        /// <summary>
        /// Method that overloads local select by Printer code.
        /// </summary>
        public bool GetRowsByFKPrinter(int vintFK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Fills rdtPrinterReport through the ref argument with whatever SelectByFKPrinter
                // returns for vintFK.
                blnReturn = clsDALPrinterReport.SelectByFKPrinter(vintFK, ref rdtPrinterReport);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            // True or false comes straight from the data layer; an empty result is reported
            // however SelectByFKPrinter chooses.
            return blnReturn;
        }


        /// <summary>
        /// Method that overloads local select by Report code.
        /// </summary>
        public bool GetRowsByFKReport(int vintFK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Same pattern as GetRowsByFKPrinter, but the rows are selected by
                // SelectByFKReport for vintFK.
                blnReturn = clsDALPrinterReport.SelectByFKReport(vintFK, ref rdtPrinterReport);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Select FK Methods

        #region Delete By FK Methods

        /// <summary>
        /// Method that overloads local deleterows by Printer code.
        /// </summary>
        public bool DeleteRowsByFKPrinter(int vintFK)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Removes the rows that DeleteByFKPrinter matches to vintFK; no validation and no
                // messages are involved.
                blnReturn = clsDALPrinterReport.DeleteByFKPrinter(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Method that overloads local deleterows by Report code.
        /// </summary>
        public bool DeleteRowsByFKReport(int vintFK)
        {

            bool blnReturn = true;

            clsDALPrinterReport clsDALPrinterReport = new clsDALPrinterReport();

            try
            {
                // Removes the rows that DeleteByFKReport matches to vintFK, returning the data
                // layer's result unchanged.
                blnReturn = clsDALPrinterReport.DeleteByFKReport(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            // Reached only when the delete call did not throw.
            return blnReturn;
        }

        #endregion Delete By FK Methods

        #endregion Functions

    }
    #endregion dstPrinterReport

}
