/*
 * Gives business-layer access to last-year pay rows, built on clsDALLastYearPay and checked by
 * clsLastYearPayValidate. Reads fill typed tables that the caller supplies.
 * GetLatestRowByFKEmployee narrows an employee's rows to the one at the last index, and the static
 * GetLatestQualifyingEarningsPayByEmployee builds on it to return a single qualifying-earnings
 * figure. SetRowDefaults gives a row zero, false, empty or default-date values, and SaveRow routes
 * through this class's own InsertRow and UpdateRow, so validation runs on every insert and update
 * path. Each of those writes has an overload that joins a caller's connection and transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using static DORVAVO.Datasets.Standard.dstLastYearPay;

namespace BRASAVEL
{
    public class clsLastYearPay
    {
        /// <summary>
        /// Returns true only when the select succeeds and finds at least one row; rdrLastYearPay is
        /// then set to the row at the last index. For an employee with three rows it takes index 2,
        /// so which row counts as latest follows the order SelectByFKEmployee returns. With no
        /// rows, or a failed select, the result is false and rdrLastYearPay keeps whatever the
        /// caller passed.
        /// </summary>
        public bool GetLatestRowByFKEmployee(int vintFK, ref tblLastYearPayRow rdrLastYearPay)
        {
            // Starts false, unlike the other methods here, so the empty and failed cases fall
            // through to false without an else.
            bool blnTransactionSucceeded = false;
            // A local table receives the query, so only the chosen row is handed back; that row
            // still belongs to this table.
            tblLastYearPayDataTable tblLastYearPay = new tblLastYearPayDataTable();
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                if (dalLastYearPay.SelectByFKEmployee(vintFK, ref tblLastYearPay))
                {
                    if (tblLastYearPay.Rows.Count > 0)
                    {
                        rdrLastYearPay = tblLastYearPay[tblLastYearPay.Rows.Count - 1];
                        blnTransactionSucceeded = true;
                    }
                }
            }
            catch (SqlException exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Static helper that yields one number: the latest row's dblQualifyingEarnings, or 0.0
        /// when the employee has no rows or that column is null. An employee whose last row holds
        /// 1250.5 gets 1250.5; one with no rows gets 0.0, the same value as a stored zero.
        /// </summary>
        public static double GetLatestQualifyingEarningsPayByEmployee(int intFKEmployee)
        {
            double retVal = 0.0;
            clsLastYearPay LastYearPayBLL = new clsLastYearPay();
            tblLastYearPayDataTable tblLastYearPay = new tblLastYearPayDataTable();
            try
            {
                // The ref parameter needs a value, so a placeholder row from NewRow is passed. It
                // is replaced when a row is found, and its own values are never used.
                tblLastYearPayRow rdrLastYearPay = (tblLastYearPayRow)tblLastYearPay.NewRow();
                if (LastYearPayBLL.GetLatestRowByFKEmployee(intFKEmployee, ref rdrLastYearPay))
                {
                    // The null test comes first because reading a null column through a typed-row
                    // property throws.
                    retVal = rdrLastYearPay.IsdblQualifyingEarningsNull() ? 0.0 : rdrLastYearPay.dblQualifyingEarnings;
                }
            }
            catch (SqlException sqlExc)
            {
                // Nothing is recovered here; errors from the lookup reach the caller with their
                // original type.
                throw sqlExc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return retVal;
        }

        /// <summary>
        /// Sets each column listed below to 0, false, an empty string, or
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE for the three dates. The key lngPKLastYearPay
        /// is not touched, so which route SaveRow takes for this row depends on what the caller
        /// left there. Returns true unless an assignment throws, in which case the exception is
        /// rethrown.
        /// </summary>
        public bool SetRowDefaults(ref tblLastYearPayRow rdrLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            try
            {
                rdrLastYearPay.lngFKEmployee = 0;
                rdrLastYearPay.lngFKLUPayFrequency = 0;
                rdrLastYearPay.lngTaxWM = 0;
                // The dates take the shared default from clsDefaultColumnValues rather than null,
                // so they can be read later without a null check.
                rdrLastYearPay.dtmPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrLastYearPay.dblGrossPay = 0;
                rdrLastYearPay.dtmStartPIWDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrLastYearPay.dtmEndPIWDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrLastYearPay.dblTotalNumberOfWeeks = 0;
                rdrLastYearPay.lngWaitingDays = 0;
                rdrLastYearPay.dblAverageHours = 0;
                rdrLastYearPay.blnSSPNotDue = false;
                rdrLastYearPay.strSSPNotDueReason = "";
                rdrLastYearPay.dblAverageWeeklyEarnings = 0;
                rdrLastYearPay.dblOptOutEeContributions = 0;
                rdrLastYearPay.dblOptOutErContribs = 0;
                rdrLastYearPay.dblOptOutAVCContributions = 0;
                rdrLastYearPay.dblOptOutGovContributions = 0;
                rdrLastYearPay.dblOptOutEeSalSac = 0;
                rdrLastYearPay.dblOptOutSalSacAVC = 0;
                rdrLastYearPay.dblOptOutErNICSaving = 0;
                rdrLastYearPay.dblOptOutErNICReinvestment = 0;
                rdrLastYearPay.dblQualifyingEarnings = 0;
                rdrLastYearPay.lngLastYearsFKCompany = 0;
                rdrLastYearPay.lngLastYearsFKEmployee = 0;
                rdrLastYearPay.lngenmStatutoryAbsenceInFinalPeriod = 0;
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Loads the row with key vintPK into rdtLastYearPay through SelectRow; the data layer
        /// decides the result and how a missing key is handled.
        /// </summary>
        public bool GetLastYearPayRow(int vintPK, ref tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.SelectRow(vintPK, ref rdtLastYearPay);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Unfiltered load of the rows SelectRows returns.
        /// </summary>
        public bool GetLastYearPayRows(ref tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.SelectRows(ref rdtLastYearPay);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Deletes by key directly, with no validation and no caller transaction.
        /// </summary>
        public bool DeleteLastYearPayRow(int vintPK)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.DeleteRow(vintPK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Bulk delete with no argument and no transactional overload.
        /// </summary>
        public bool DeleteLastYearPayRows()
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.DeleteRows();
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        //Insertdatarow->tblLastYearPayRow
        public bool InsertRow(tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate lastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                // The validator sees the row first. On rejection nothing is inserted, false is
                // returned and rlsBLLMessage carries the reasons. On success,
                // rintPKRowJustInserted gets the new key from the data layer.
                if (lastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalLastYearPay.InsertRow(vdrLastYearPay, ref rintPKRowJustInserted);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Inserts inside the caller's transaction on rcnn; commit and rollback stay with the
        /// caller.
        /// </summary>
        public bool InsertRow(tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate lastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (lastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalLastYearPay.InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Validates the row, then updates it through clsDALLastYearPay; a rejected row is not
        /// written and the reasons go to rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalLastYearPay.UpdateRow(vdrLastYearPay);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Transactional update: the same validation gate, with the write sent through rcnn and
        /// rtrn.
        /// </summary>
        public bool UpdateRow(tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalLastYearPay.UpdateRow(vdrLastYearPay, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// The key decides the route. A lngPKLastYearPay of 7 goes to UpdateRow, while 0 or below
        /// goes to InsertRow and fills rintPKRowJustInserted. Both routes are this class's
        /// validated methods, so a row that fails validation is refused here and its reasons are
        /// added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            try
            {
                if (vdrLastYearPay.lngPKLastYearPay > 0)
                {
                    blnTransactionSucceeded = UpdateRow(vdrLastYearPay, ref rlsBLLMessage);
                }
                else
                {
                    blnTransactionSucceeded = InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Uses the same key test as above but calls the transactional UpdateRow or InsertRow, so
        /// the write joins rtrn.
        /// </summary>
        public bool SaveRow(tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            try
            {
                if (vdrLastYearPay.lngPKLastYearPay > 0)
                {
                    blnTransactionSucceeded = UpdateRow(vdrLastYearPay, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Returns the rows the data layer finds for the employee, in its order.
        /// GetLatestRowByFKEmployee runs the same query and keeps only the last row.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.SelectByFKEmployee(vintFK, ref rdtLastYearPay);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Forwards vintFK to SelectByFKLUPayFrequency and returns its rows in rdtLastYearPay.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.SelectByFKLUPayFrequency(vintFK, ref rdtLastYearPay);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Passes venm unchanged to SelectByEnumStatutoryAbsenceInFinalPeriod; this layer does no
        /// range check on it.
        /// </summary>
        public bool GetRowsByEnumStatutoryAbsenceInFinalPeriod(int venm, ref tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.SelectByEnumStatutoryAbsenceInFinalPeriod(venm, ref rdtLastYearPay);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Deletes through DeleteByFKEmployee, with no validation or caller transaction.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Deletes through DeleteByFKLUPayFrequency, with no validation or caller transaction.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnTransactionSucceeded = true;
            clsDALLastYearPay dalLastYearPay = new clsDALLastYearPay();
            try
            {
                blnTransactionSucceeded = dalLastYearPay.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

    }
}
