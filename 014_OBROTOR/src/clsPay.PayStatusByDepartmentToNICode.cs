/*
 * Forwards pay-row lookups to clsDALPay, with one public method for each pairing of a pay-status
 * filter and a key column: division, department, location, LUTaxYear, LUPayFrequency or LUNICode.
 * Every method takes an integer key and a typed tblPayDataTable by reference. It builds a fresh
 * clsDALPay, calls the matching Select method with both arguments unchanged, and returns that
 * call's bool. The methods share no state and need no call order. A SqlException or any other
 * exception from the data layer is thrown again, so callers learn of database failures through
 * exceptions rather than through a false result.
 */
using System;
using QUAVOLIX;
using DraleRix;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Events;
using TALMEVIKInstance.Datasets;

namespace OBROTOR
{
    public partial class clsPay
    {
        /*************************************************************************************************************/
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            // The true default never reaches the caller on its own, because the DAL result
            // replaces it before the only return. The one exit that skips that assignment is an
            // exception.
            bool bRetValue = true;

            try
            {
                // A new data-access object is built on each call and held only in this local, so
                // this method keeps nothing from one lookup to the next.
                clsDALPay DALObj = new clsDALPay();
                // The division key goes through untouched, so a zero or negative vintFK is not
                // rejected here, and the DAL query alone decides which rows match. Because rdtPay
                // is passed by ref, if the DAL assigns a new table, the caller's variable refers
                // to that table after return.
                bRetValue = DALObj.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                // SqlException derives from Exception, so it must be caught first; C# refuses to
                // compile a general catch placed ahead of a more specific one.
                bRetValue = false;
                // Re-raises the database error to the caller, who must handle it; the method does
                // not turn it into a false return.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Example: if the DAL returns false without throwing, this returns false and rdtPay
            // holds whatever state the DAL left it in.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusNoneByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Department-keyed lookup for the None status. A caller passing 12 sends 12 to the
                // DAL unchanged, and the rows loaded depend wholly on that query.
                bRetValue = DALObj.SelectPayForPayStatusNoneByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Any non-SQL failure, such as an exception raised inside the DAL, also propagates
                // instead of being reported through the bool.
                throw ex;
            }

            // Returns the DAL's own verdict, so true here means only that the DAL reported
            // success, not that any rows were found.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                // A fresh clsDALPay per call means a failure in one lookup leaves no half-used
                // data-access object behind for the next call through this method.
                clsDALPay DALObj = new clsDALPay();
                // Selects Opened-status rows for the given department. The caller's table
                // reference may be swapped by the DAL because it is passed by ref.
                bRetValue = DALObj.SelectPayForPayStatusOpenedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // The SQL error reaches the caller as an exception, so code that checks only the
                // bool result will not see database failures.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenandPaidByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Same shape as the other department lookups, but the DAL filter named OpenandPaid
                // decides which pay rows are loaded.
                bRetValue = DALObj.SelectPayForPayStatusOpenandPaidByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Rethrows the caught exception object, so the caller sees the DAL's exception
                // type rather than a wrapped one.
                throw ex;
            }

            // Reached only when the DAL call completed without throwing.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusClosedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Closed-status rows for one department. No check of vintFK happens before this
                // call, so key validation rests with the DAL and the database.
                bRetValue = DALObj.SelectPayForPayStatusClosedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // The bool is set to false just before the throw, so the caller never receives it;
                // the exception is the only signal on this path.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSupersededByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Superseded-status lookup by department key. rdtPay is handed over as the
                // caller's own reference, not a copy the method owns.
                bRetValue = DALObj.SelectPayForPayStatusSupersededByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // Rethrown rather than logged, so any logging or user message has to happen in the
                // calling code.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                // Instantiated inside the try, so an exception thrown while constructing clsDALPay
                // is also caught and rethrown by the catch blocks below.
                clsDALPay DALObj = new clsDALPay();
                // Loads department rows for the SavedAndEmpChanged status filter. The result bool
                // comes straight from this call.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Example: a DAL result of true with an empty table still returns true, because this
            // method does not inspect the row count.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Department lookup with the SavedAndEmpPayFreqChanged filter. The key and table
                // pass through untouched, as in every method here.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Both catch blocks end in a throw, so no path leaves this method with a value
                // after an exception.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndPayParamChanged rows for one department. Whether existing rows in rdtPay
                // are cleared or added to is settled by the DAL, not here.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Non-database exceptions take this branch because SqlException was matched by the
                // earlier catch.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Department-keyed OpenedandBackProcessed lookup. The returned bool carries only
                // the DAL's result.
                bRetValue = DALObj.SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Re-raising keeps the method's contract simple: it either returns the DAL's bool
                // or throws.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Department version of the PayPeriodNextNotAdvancePeriod lookup. Only the key
                // column differs from the division method at the top of the file.
                bRetValue = DALObj.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns whatever the DAL reported for this department key.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusNoneByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Location-keyed lookup for the None status. For a location key of 3, the DAL
                // receives 3 and this method does no mapping.
                bRetValue = DALObj.SelectPayForPayStatusNoneByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // The false assignment before the rethrow has no effect on the caller, since the
                // throw leaves the method immediately.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // A true result comes only from the DAL call completing and returning true.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Opened rows by location. rdtPay is by ref, so the caller should re-read its
                // variable after the call rather than keep an older alias of the table.
                bRetValue = DALObj.SelectPayForPayStatusOpenedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Any exception, including one from constructing the data-access object, leaves
                // through one of these two rethrows.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenandPaidByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenandPaid rows filtered by location key, with both arguments forwarded
                // unchanged.
                bRetValue = DALObj.SelectPayForPayStatusOpenandPaidByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Exceptions other than SqlException reach the caller the same way, so one catch
                // around the call covers both kinds.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusClosedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Closed-status location lookup. Invalid or unknown keys are not screened here;
                // the DAL query decides the outcome.
                bRetValue = DALObj.SelectPayForPayStatusClosedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Example: the DAL returns true after loading two rows, so this returns true with
            // those rows in rdtPay.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSupersededByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Superseded-status rows for one location, read through a new clsDALPay built for
                // this call alone.
                bRetValue = DALObj.SelectPayForPayStatusSupersededByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Rethrowing here means this method adds no recovery; state in rdtPay after a
                // failure is whatever the DAL left.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                // Built per call, so no connection-holding object from this method survives
                // between lookups.
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpChanged filter by location. The bool result is the DAL's, passed
                // straight back.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Location lookup for the SavedAndEmpPayFreqChanged filter. The key column and
                // status are fixed by which DAL method is called, not by any argument.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Catches everything not matched as SqlException and throws it again unchanged.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndPayParamChanged rows for a location key. The table reference the caller
                // passed may be replaced if the DAL assigns a new one.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Only the DAL result reaches the caller on the normal path.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenedandBackProcessed rows by location. Like its siblings, this call is the
                // method's only real work.
                bRetValue = DALObj.SelectPayForPayStatusOpenedandBackProcessedByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // The caller, not this method, decides how to react to the failure.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Location form of the PayPeriodNextNotAdvancePeriod lookup, with the same
                // pass-through of key and table as the department and division forms.
                bRetValue = DALObj.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns the DAL verdict unchanged.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusNoneByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Begins the LUTaxYear-keyed set: None-status rows for the given LUTaxYear key.
                // For a key of 7, the DAL receives 7.
                bRetValue = DALObj.SelectPayForPayStatusNoneByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // A database error during the tax-year query surfaces to the caller as a
                // SqlException.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // True here reflects the DAL's report, not a row count.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Opened rows by LUTaxYear key. The method adds no filtering of its own on top of
                // the DAL query.
                bRetValue = DALObj.SelectPayForPayStatusOpenedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // General exceptions are rethrown after the more specific SQL case has had its
                // chance to match.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenandPaidByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenandPaid rows by LUTaxYear key, forwarded as given.
                bRetValue = DALObj.SelectPayForPayStatusOpenandPaidByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Both exception kinds end the method, so the return below runs only after a
                // successful DAL call.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusClosedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Closed-status rows for one LUTaxYear key. rdtPay is shared with the caller
                // through ref, so any change the DAL makes is visible to it.
                bRetValue = DALObj.SelectPayForPayStatusClosedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Example: the DAL returns false, nothing throws, and the caller gets false with
            // rdtPay as the DAL left it.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSupersededByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Superseded rows by LUTaxYear key, fetched through a data-access object local to
                // this call.
                bRetValue = DALObj.SelectPayForPayStatusSupersededByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // No cleanup is needed before rethrowing, since the only resource held is the
                // local clsDALPay reference.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpChanged filter applied by LUTaxYear key. The key is not range-checked
                // here.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Rethrows unchanged, keeping the exception type the DAL raised.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpPayFreqChanged rows for a LUTaxYear key, with the DAL's bool returned
                // as the result.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // The DAL result is the method's only output besides the ref table.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndPayParamChanged lookup by LUTaxYear key. Which rows qualify is defined
                // entirely by the DAL query.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Failures of any type propagate to the caller.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenedandBackProcessed rows by LUTaxYear key, passed straight through.
                bRetValue = DALObj.SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // LUTaxYear form of the PayPeriodNextNotAdvancePeriod lookup. It differs from the
                // other forms only in which DAL method it calls.
                bRetValue = DALObj.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns what the DAL returned for this tax-year key.
            return bRetValue;
        }


        /*************************************************************************************************************/
        public bool GetRowsForPayStatusNoneByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Begins the LUPayFrequency-keyed set: None-status rows for the given key. A key
                // of 2 reaches the DAL as 2.
                bRetValue = DALObj.SelectPayForPayStatusNoneByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // SQL failures from the pay-frequency query are rethrown rather than converted to
                // false.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // True only when the DAL reported success.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Opened rows by LUPayFrequency key. A new clsDALPay is used, so earlier calls
                // have no influence through this object.
                bRetValue = DALObj.SelectPayForPayStatusOpenedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Other exceptions follow the same rethrow path as SQL ones.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenandPaid rows by LUPayFrequency key. The table is by ref, so a table the DAL
                // creates replaces the caller's reference.
                bRetValue = DALObj.SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns the DAL result unchanged.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusClosedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Closed-status lookup by LUPayFrequency key. The method does no validation, so
                // unknown keys produce whatever the DAL returns.
                bRetValue = DALObj.SelectPayForPayStatusClosedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Rethrows, leaving the caller to handle the failure.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Superseded rows for one LUPayFrequency key.
                bRetValue = DALObj.SelectPayForPayStatusSupersededByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Example: a successful DAL call returning true gives true here whatever the number of
            // rows loaded.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpChanged filter by LUPayFrequency key, with arguments forwarded
                // unchanged.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Any exception ends the call here; nothing below the try runs.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpPayFreqChanged rows by LUPayFrequency key. The result bool comes
                // straight from the DAL.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // SavedAndPayParamChanged rows for a LUPayFrequency key. Row selection rests with
                // the DAL query.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Non-SQL failures are rethrown unchanged.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenedandBackProcessed rows by LUPayFrequency key, fetched through a per-call
                // data-access object.
                bRetValue = DALObj.SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // LUPayFrequency form of the PayPeriodNextNotAdvancePeriod lookup.
                bRetValue = DALObj.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns the DAL's result for this pay-frequency key.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusNoneByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Begins the LUNICode-keyed set: None-status rows for the given key, passed to the
                // DAL as received.
                bRetValue = DALObj.SelectPayForPayStatusNoneByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                // A SqlException from the LUNICode query goes back to the caller unchanged in
                // type.
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // True here means the DAL reported success for this key.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Opened rows by LUNICode key. rdtPay may be replaced by the DAL because it is
                // passed by ref.
                bRetValue = DALObj.SelectPayForPayStatusOpenedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Other failures are rethrown like SQL ones.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusOpenandPaidByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // OpenandPaid rows by LUNICode key, with no extra filtering in this method.
                bRetValue = DALObj.SelectPayForPayStatusOpenandPaidByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns the DAL verdict.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusClosedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Closed-status rows for one LUNICode key. A zero key is forwarded as zero.
                bRetValue = DALObj.SelectPayForPayStatusClosedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // The caller must catch this; the method never reports failure through its return
                // value.
                throw ex;
            }

            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSupersededByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                clsDALPay DALObj = new clsDALPay();
                // Superseded rows by LUNICode key, read through a fresh clsDALPay.
                bRetValue = DALObj.SelectPayForPayStatusSupersededByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                throw ex;
            }

            // Returns the DAL result unchanged.
            return bRetValue;
        }

        /*************************************************************************************************************/
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {

            bool bRetValue = true;

            try
            {
                // A new data-access object serves this lookup and goes out of scope at the
                // method's end.
                clsDALPay DALObj = new clsDALPay();
                // SavedAndEmpChanged rows by LUNICode key. Key and table are forwarded exactly as
                // received.
                bRetValue = DALObj.SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlexception)
            {
                bRetValue = false;
                throw sqlexception;
            }
            catch (Exception ex)
            {
                bRetValue = false;
                // Exceptions of every type leave through a rethrow, matching every other lookup in
                // this class part.
                throw ex;
            }

            // Example: the DAL returns true, so the caller gets true and reads the loaded rows
            // from its rdtPay variable.
            return bRetValue;
        }
    }
}
