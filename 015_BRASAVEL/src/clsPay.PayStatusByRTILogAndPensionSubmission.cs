/*
 * Business-layer methods that read or update pay records through clsDALPay, plus helpers that find
 * the most common pay period and work out pay-period dates. Most methods create a new clsDALPay,
 * pass their arguments and a caller-owned ref DataTable straight through, and return the DAL's
 * boolean. Any exception is rethrown, so failures reach the caller as exceptions rather than as a
 * false result. The public GetMostPopularPayPeriod copies a clsSelection onto a fresh clsPay,
 * resolves the pay frequency key, then calls a private overload that reads those filter
 * properties. IsEmployeeTurningAnAgeOnPayDate builds on GetStartAndEndOfPayPeriod, which reads
 * period dates from company week, two-week, four-week or month tables.
 */
using System;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll;
using Enums = GalneRen.Payroll.Enums;
using GalneRen.Generic;

namespace BRASAVEL
{
    public partial class clsPay
    {
        #region Methods

        #region "Methods for clsPersonEmployee"

        /// <summary>
        /// Fills rdtPay with the pay rows chosen by the matching DAL query for the previous
        /// back-process key vintFK. The result is the DAL's own return value. What the query
        /// filters on is defined by the DAL method of the same name.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            // Starts as true and is then replaced by the DAL's answer. A caller therefore gets
            // false only when the DAL itself reports failure, because the catch blocks rethrow.
            bool blnSuccess = true;

            // A new DAL object is built on every call, so no connection or state is kept between
            // calls on this clsPay.
            clsDALPay objDAL = new clsDALPay();

            // The table is passed by ref, so whatever the DAL loads or replaces ends up in the
            // caller's variable even if the method later throws.
            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                // Setting blnSuccess before rethrowing does not reach the caller: the exception
                // leaves the method and the return below is skipped.
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            // Only reached when the DAL call completed without throwing.
            return blnSuccess;
        }

        /// <summary>
        /// Same pass-through pattern as the method above. It runs the previous back-process query
        /// for the saved-status, pay-frequency-changed case and fills rdtPay.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the previous back-process query on the saved-status,
        /// pay-parameter-changed case. The rows go into rdtPay and the DAL's boolean is returned.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the previous back-process query on the opened and back-processed
        /// status.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the previous back-process query on the next-period, not-advance-period
        /// status. Unlike its neighbours, the whole call is written on one line, but the behaviour
        /// is identical.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// First of the "Next" family. These methods mirror the previous back-process methods above
        /// one for one, but key on the next back-process record instead.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessNext(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusNoneByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the opened status.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the open-and-paid status.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the closed status.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusClosedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the superseded status.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSupersededByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the saved-status, employee-changed case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the saved-status, pay-frequency-changed
        /// case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the saved-status, pay-parameter-changed
        /// case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the opened and back-processed status.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the next back-process query on the next-period, not-advance-period
        /// status.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// First of the RTILog family. These use the same status set as the back-process methods,
        /// but vintFK is passed to DAL queries keyed on an RTI log record.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusNoneByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the opened status.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the open-and-paid status.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenandPaidByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the closed status.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusClosedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the superseded status.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSupersededByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the saved-status, employee-changed case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpChangedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the saved-status, pay-frequency-changed case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the saved-status, pay-parameter-changed case.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusSavedAndPayParamChangedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the opened and back-processed status.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusOpenedandBackProcessedByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Pass-through for the RTI log query on the next-period, not-advance-period status.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(int vintFK,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(vintFK,
                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        #endregion

        #endregion

        #region Properties

        /// <summary>
        /// Filter value read by the private GetMostPopularPayPeriod overloads. The public overload
        /// sets it to the pay frequency lookup key, or to 1 when the lookup fails.
        /// </summary>
        public int FKLUPayFrequency
        {
            get { return mintFKLUPayFrequency; }
            set { mintFKLUPayFrequency = value; }
        }

        /// <summary>
        /// Company filter for the most-popular-period query. The second private overload overwrites
        /// it, so the value remains on the object after that call returns.
        /// </summary>
        public int FKCompany
        {
            get { return mintFKCompany; }
            set { mintFKCompany = value; }
        }

        /// <summary>
        /// Division filter, passed unchanged to the most-popular-period query.
        /// </summary>
        public int FKDivision
        {
            get { return mintFKDivision; }
            set { mintFKDivision = value; }
        }

        /// <summary>
        /// Department filter, passed unchanged to the most-popular-period query.
        /// </summary>
        public int FKDepartment
        {
            get { return mintFKDepartment; }
            set { mintFKDepartment = value; }
        }

        /// <summary>
        /// Location filter, passed unchanged to the most-popular-period query.
        /// </summary>
        public int FKLocation
        {
            get { return mintFKLocation; }
            set { mintFKLocation = value; }
        }

        /// <summary>
        /// Employee filter, passed to the DAL as the last argument of the most-popular-period
        /// query.
        /// </summary>
        public int PKEmployee
        {
            get { return mintPKEmployee; }
            set { mintPKEmployee = value; }
        }

        #endregion

        #region Methods

        /// <summary>
        /// Loads the check-tax rows for all employees into the caller's typed table. The method
        /// takes no filter and uses none of the properties above.
        /// </summary>
        public bool GetRowsPayCheckTax(ref dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable rdtPayCheckTax)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectRowsForPayCheckTax(ref rdtPayCheckTax);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        // call the real function with all the parms.
        private bool GetMostPopularPayPeriod(
            ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable
                rdtPayMostPopularPayPeriod)
        {
            // This overload has no filter parameters of its own. It reads all six properties, so
            // they must be set before the call; the public overload does this on a fresh clsPay.
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                // The argument order is frequency, company, division, department, location,
                // employee. It must match the DAL signature, because all six are plain ints and a
                // swap would still compile.
                blnSuccess = objDAL.SelectMostPopularPayPeriod(
                    ref rdtPayMostPopularPayPeriod,
                    FKLUPayFrequency,
                    FKCompany,
                    FKDivision,
                    FKDepartment,
                    FKLocation,
                    PKEmployee);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same query as the overload above, except the company filter comes from the argument
        /// rather than from the property.
        /// </summary>
        private bool GetMostPopularPayPeriod(
            ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable
                rdtPayMostPopularPayPeriod, int vintFKCompany)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                // The company is stored in the property before the query, so later calls on this
                // object keep using vintFKCompany.
                FKCompany = vintFKCompany;
                blnSuccess = objDAL.SelectMostPopularPayPeriod(
                    ref rdtPayMostPopularPayPeriod,
                    FKLUPayFrequency,
                    FKCompany,
                    FKDivision,
                    FKDepartment,
                    FKLocation,
                    PKEmployee);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Works out the most common last-paid period for the selection and writes it to
        /// rintMostPopularPayPeriod. It returns the query's success flag. When the query returns no
        /// rows, the ref value keeps whatever the caller passed in, even though the result may
        /// still be true.
        /// </summary>
        public bool GetMostPopularPayPeriod(
            ref int rintMostPopularPayPeriod,
            clsSelection vobjSelection)
        {
            // Starts false, unlike the wrappers, but is overwritten by the query result before the
            // method can return normally.
            bool blnSuccess = false;

            // Select the most popular pay period
            clsPay objPay = new clsPay();
            // Typed table that the private overload fills. Only its first row is used.
            dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable dtPayMostPopularPayPeriod =
                new dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable();
            dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow drPayMostPopularPayPeriodRow;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow drLUPayFrequencyRow;
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequencyKeyFields =
                new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            clsPayFrequency objPayFrequency = new clsPayFrequency();
            // Receives the text form of the selection's pay frequency. That text is then used to
            // look up the frequency's primary key.
            string strPayFrequency = "";

            try
            {
                // The filters are copied onto a separate clsPay, so this object's own filter
                // properties are not changed by the query.
                objPay.FKCompany = vobjSelection.intFKCompany;
                objPay.FKDepartment = vobjSelection.intFKDepartment;
                objPay.FKDivision = vobjSelection.intFKDivision;
                objPay.FKLocation = vobjSelection.intFKLocation;
                objPay.PKEmployee = vobjSelection.intPKEmployee;
                // The enum cannot be used directly as the table key. It is first turned into its
                // description, and that description is looked up to get the key.
                Enums.PayFrequency enmPayFrequency = vobjSelection.enmPayFrequency;
                objPayFrequency.GetPayFrequencyDescriptionFromEnum(enmPayFrequency, ref strPayFrequency);

                // On a successful lookup, the key is taken from the first row of the key-fields
                // view.
                if (objLUPayFrequency.GetPKFromDescription(ref dtLUPayFrequencyKeyFields, strPayFrequency))
                {
                    drLUPayFrequencyRow =
                        (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow) dtLUPayFrequencyKeyFields.Rows[0];
                    objPay.FKLUPayFrequency = drLUPayFrequencyRow.lngPKLUPayFrequency;
                }
                else
                {
                    // If the description is not found, frequency key 1 is used in its place, so
                    // the query still runs rather than failing.
                    objPay.FKLUPayFrequency = 1;
                }

                // Calls the private no-argument overload on objPay. That overload reads the
                // filters set just above.
                blnSuccess = objPay.GetMostPopularPayPeriod(
                    ref dtPayMostPopularPayPeriod);

                // Guards the row read: an empty result leaves rintMostPopularPayPeriod unchanged.
                if (dtPayMostPopularPayPeriod.Rows.Count > 0)
                {
                    drPayMostPopularPayPeriodRow =
                        (dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow)
                        dtPayMostPopularPayPeriod.Rows[0];
                    // The period returned is the first row's lngLastPayWM column. Which row comes
                    // first is decided by the stored procedure's ordering.
                    rintMostPopularPayPeriod = drPayMostPopularPayPeriodRow.lngLastPayWM;
                }
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        #endregion

        #region "Tax Invoice"

        /// <summary>
        /// Fills rdtPay with pay rows that match a pay frequency key (vintFK) and a tax period
        /// number vintTaxWM.
        /// </summary>
        public bool GetRowsByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectByFKLUPayFrequencyAndTaxWM(vintFK,
                                                                    vintTaxWM,
                                                                    ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Sets the pension contribution submission status, through the DAL, on the pay rows that
        /// match a pension fund, a pay frequency and a tax period. The result is the DAL's boolean.
        /// </summary>
        public bool UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(
            int vintFKPensionFund,
            int vintFKLUPayfrequency,
            int vintTaxWM,
            GalneRen.Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(
                    vintFKPensionFund, vintFKLUPayfrequency, vintTaxWM, venmSubmissionStatus);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Sets the pension contribution submission status for the given company key. Despite the
        /// lng prefix, the key is an int.
        /// </summary>
        public bool UpdatePensionContributionSubmissionStatusByCompany(
            int lngFKCompany,
            GalneRen.Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.UpdatePensionContributionSubmissionStatusByCompany(
                    lngFKCompany, venmSubmissionStatus);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Like GetRowsByFKLUPayFrequencyAndTaxWM, but runs the DAL query restricted to
        /// closed-status rows.
        /// </summary>
        public bool GetRowsStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM,
            ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;

            clsDALPay objDAL = new clsDALPay();

            try
            {
                blnSuccess = objDAL.SelectStatusClosedByFKLUPayFrequencyAndTaxWM(vintFK, vintTaxWM, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            return blnSuccess;
        }

        #endregion

        #region "Medical Aid Certificate"

        /// <summary>
        /// Returns a pay period's start, end and pay dates for a company, plus a payslip start date
        /// counted back from the pay date. The period row is chosen by strPayFrequency and the
        /// period number. The result is false when the lookup for that frequency finds nothing. Any
        /// other frequency text matches no case, leaves every ref date as it was, and still returns
        /// true.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency,
            ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime rdtmPayslipDateStart,
            ref DateTime dtmPayslipDate)
        {
            // Stays true for an unrecognised frequency string, because only a failed lookup inside
            // a case sets it false.
            bool blnSuccess = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            // Only used in the Monthly branch, to size the payslip window to the pay date's month.
            int intDaysInMonth = 0;

            try
            {
                // Matching is exact and case-sensitive. For example, "weekly" or "Two-weekly"
                // falls through without filling any date.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany,
                            vintPeriodNumber))
                        {
                            // Reads the first row of the week table, assuming a successful lookup
                            // always yields at least one row.
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                            // Subtracting 6 days gives a 7-day window that ends on the pay date
                            // and includes both ends. For a pay date on day 14, the window starts
                            // on day 8.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-6.0d);
                        }
                        else
                        {
                            // Failed lookup: the result becomes false and all ref dates keep the
                            // values the caller passed in.
                            blnSuccess = false;
                        }

                        break;
                    case "2-weekly":
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany,
                            vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                            // Subtracting 13 days gives a 14-day window. For a pay date on day 20,
                            // the window starts on day 7.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-13.0d);
                        }
                        else
                        {
                            blnSuccess = false;
                        }

                        break;
                    case "4-weekly":
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                            vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                            // Subtracting 27 days gives a 28-day window ending on the pay date.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-27.0d);
                        }
                        else
                        {
                            blnSuccess = false;
                        }

                        break;
                    case "Monthly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany,
                            vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                            // Uses the pay date's own month length (28 to 31), not the length of
                            // the period's start or end month.
                            intDaysInMonth = DateTime.DaysInMonth(dtmPayslipDate.Year, dtmPayslipDate.Month);
                            // Steps back by days-in-month minus one. A pay date on day 31 of a
                            // 31-day month gives day 1. A pay date on day 15 of a 31-day month
                            // steps back 30 days, into the previous month.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-intDaysInMonth + 1);
                        }
                        else
                        {
                            blnSuccess = false;
                        }

                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnSuccess = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnSuccess = false;
                throw oEx;
            }

            // Reached only when no exception occurred. The value is true for a found period or an
            // unmatched frequency string.
            return blnSuccess;
        }

        #endregion

        #region "STC, NTC, and PersonalAllowances"

        /// <summary>
        /// Returns true when clsDate.Age reports intAge at dtmCurrentPayDate but less than intAge
        /// at the pay date of period intPeriodNumber. For example, Age values 65 and 64 with intAge
        /// 65 give true. Values 65 and 65 give false, as do 66 and 64.
        /// </summary>
        public bool IsEmployeeTurningAnAgeOnPayDate(
            int intPKCompany
            , int intPeriodNumber
            , string strPayFrequency
            , DateTime dtmDOB
            , DateTime dtmCurrentPayDate
            , int intAge)
        {
            // Stays false unless both age checks below pass, and it is also false whenever an
            // exception is thrown.
            bool blnIsTurningAge = false;
            // All three dates start at the tax year start. For period 0 that value is used
            // unchanged as the comparison pay date.
            DateTime dtmStartDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmEndDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmPayDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            clsDate objDate = new clsDate();

            try
            {
                // Period 0 has no row in the company period tables, so the tax year start stands
                // in as its pay date.
                if (intPeriodNumber == 0)
                {
                    dtmPayDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
                }
                else
                {
                    // For any other period, the dates are looked up for the company and frequency,
                    // and dtmPayDate is the one the age check uses. The boolean result is not
                    // checked, so on a failed lookup dtmPayDate stays at the tax year start.
                    GetStartAndEndOfPayPeriod(
                        intPKCompany
                        , intPeriodNumber
                        , strPayFrequency
                        , ref dtmStartDate
                        , ref dtmEndDate
                        , ref dtmPayDate);
                }

                // The first test requires the employee to have exactly the target age on the
                // current pay date. Ages above or below it return false straight away.
                if (objDate.Age(dtmDOB, dtmCurrentPayDate, 0) == intAge)
                {
                    // That is, the employee will be breaking the age on this paydate
                    if (objDate.Age(dtmDOB, dtmPayDate, 0) < intAge)
                    {
                        // Age rose to intAge between the looked-up pay date and the current pay
                        // date, so the birthday falls within that span.
                        blnIsTurningAge = true;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException oSQLex)
            {
                blnIsTurningAge = false;
                throw oSQLex;
            }
            catch (Exception oEx)
            {
                blnIsTurningAge = false;
                throw oEx;
            }

            // False for any case where either age test fails.
            return blnIsTurningAge;
        }

        #endregion
    }
}
