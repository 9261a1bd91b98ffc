/*
 * Business-layer wrapper for the tax-year lookup table. Each method creates its own
 * clsDALLUTaxYear, passes its arguments straight through, and returns the data layer's boolean.
 * Reads fill a typed table that the caller supplies by ref. Writes run clsLUTaxYearValidate first,
 * reach the data layer only if validation passes, and add any validation messages to the caller's
 * list. SaveRow picks UpdateRow or InsertRow from the row's key. The overloads that take a
 * SqlConnection and SqlTransaction pass them on, so the write joins a transaction the caller
 * opened. No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using DraleRix;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields, so instances are interchangeable and each call stands on its own.
    /// </summary>
    public class clsLUTaxYear
    {
        /// <summary>
        /// Fills rdtLUTaxYear with the row whose key is vintPK and returns the data layer's result.
        /// Exceptions are not turned into false: both catch blocks rethrow, so the caller must
        /// handle SQL and other errors itself.
        /// </summary>
        public bool GetLUTaxYearRow(int vintPK, ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();

            try
            {
                lblnResult = lobjDALLUTaxYear.SelectRow(vintPK, ref rdtLUTaxYear);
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
        /// Loads every row of the lookup table into rdtLUTaxYear through the data layer's
        /// SelectRows. The table is passed by ref, so the data layer may fill or replace it.
        /// </summary>
        public bool GetLUTaxYearRows(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();

            try
            {
                lblnResult = lobjDALLUTaxYear.SelectRows(ref rdtLUTaxYear);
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
        /// Deletes the single row keyed by vintPK and returns what the data layer reports.
        /// </summary>
        public bool DeleteLUTaxYearRow(int vintPK)
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();

            try
            {
                lblnResult = lobjDALLUTaxYear.DeleteRow(vintPK);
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
        /// Asks the data layer to delete every row of the table, with no validation or key check
        /// before the call.
        /// </summary>
        public bool DeleteLUTaxYearRows()
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();

            try
            {
                lblnResult = lobjDALLUTaxYear.DeleteRows();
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
        /// Validation runs before any database work. If ValidateLUTaxYear returns false, the data
        /// layer is never called, the method returns false, and rlsBLLMessage carries the reasons.
        /// On success, rintPKRowJustInserted receives the key the data layer reports for the new
        /// row.
        /// </summary>
        public bool InsertRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate lobjValidate = new clsLUTaxYearValidate();

            try
            {
                if (lobjValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted);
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
        /// Same validate-then-insert flow, but the insert runs on the caller's rcnn and rtrn.
        /// Nothing here opens, commits, rolls back or closes them, so the caller keeps ownership
        /// and must finish the transaction.
        /// </summary>
        public bool InsertRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate lobjValidate = new clsLUTaxYearValidate();

            try
            {
               if (lobjValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted , ref rcnn, ref rtrn);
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
        /// Validates the row and, only if it passes, writes it back through the data layer's
        /// UpdateRow. On failed validation it returns false without touching the database.
        /// </summary>
        public bool UpdateRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate lobjValidate = new clsLUTaxYearValidate();

            try
            {
                if (lobjValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALLUTaxYear.UpdateRow(vdrLUTaxYear);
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
        /// Transactional form of UpdateRow: the write joins the caller's connection and
        /// transaction, which this method leaves open.
        /// </summary>
        public bool UpdateRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate lobjValidate = new clsLUTaxYearValidate();

            try
            {
                if (lobjValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    lblnResult = lobjDALLUTaxYear.UpdateRow(vdrLUTaxYear, ref rcnn, ref rtrn);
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
        /// A positive lngPKLUTaxYear means update, and zero or less means insert. Both paths go
        /// through UpdateRow or InsertRow, which validate first and add any messages to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            try
            {
                // For a row with lngPKLUTaxYear 12 this calls UpdateRow, and rintPKRowJustInserted
                // keeps the caller's value because it is only passed on the insert path. A key of
                // 0 reaches InsertRow, which sets it.
                if (vdrLUTaxYear.lngPKLUTaxYear > 0)
                {
                    lblnResult = UpdateRow(vdrLUTaxYear, ref rlsBLLMessage);
                }
                else
                {
                    lblnResult = InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Transactional save with the same key rule and the same validation.
        /// </summary>
        public bool SaveRow(
            dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
            )
        {
            bool lblnResult = true;

            try
            {
                // Mirrors the non-transactional SaveRow, so rcnn and rtrn reach whichever of the
                // two transactional writes the key selects.
                if (vdrLUTaxYear.lngPKLUTaxYear > 0)
                {
                    lblnResult = UpdateRow(vdrLUTaxYear, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Looks up a tax year by its name string through SelectPKFromTaxYear, which fills
        /// rdtLUTaxYear, then reads the key from that table.
        /// </summary>
        public bool GetPKFromTaxYearName(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear, string vstrTaxYear, ref int rlngPKLUTaxYear)
        {
            bool lblnResult = true;

            clsDALLUTaxYear lobjDALLUTaxYear = new clsDALLUTaxYear();
            dstLUTaxYear.tblLUTaxYearRow ldrLUTaxYear;

            try
            {
                lblnResult = lobjDALLUTaxYear.SelectPKFromTaxYear(ref rdtLUTaxYear, vstrTaxYear);

                if (lblnResult)
                {
                    // On a true result, the key is taken from the first row of the filled table,
                    // and any further rows are ignored. When the lookup returns false,
                    // rlngPKLUTaxYear keeps the value the caller passed in.
                    ldrLUTaxYear = (dstLUTaxYear.tblLUTaxYearRow)rdtLUTaxYear.Rows[0];
                    rlngPKLUTaxYear = ldrLUTaxYear.lngPKLUTaxYear;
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
    }
}
