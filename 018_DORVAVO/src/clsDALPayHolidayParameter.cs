/*
 * Fills a SqlCommand's parameter collection from one pay-holiday dataset row so that the command
 * can write that row to the database. Each column is checked for null first, and null values are
 * replaced with fixed defaults: 0 for keys, false for flags, 0.0 for amounts and a shared default
 * constant for dates. As a result, no parameter is sent as a database NULL. The key parameter
 * @lngPK is added only for update operations. The method only adds parameters; the caller executes
 * the command afterwards.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    class clsDALPayHolidayParameter
    {

        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPayHoliday.tblPayHolidayRow vdrPayHoliday, clsEnum.enmSQLOperation venmSQLOperation)
        {

            bool ret = true;

            try
            {
                // Only an update needs the row's key to find the existing record. Starting from an
                // empty command, an insert ends with 16 parameters and an update with 17.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {

                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayHoliday.lngPKPayHoliday;

                }

                // IsNull must be checked before reading a typed column, because a strongly typed
                // row property throws when its value is DBNull. A missing pay link is sent as 0.
                if (vdrPayHoliday.IsNull("lngFKPay"))
                {

                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayHoliday.lngFKPay;

                }

                if (vdrPayHoliday.IsNull("dtmStartDate"))
                {

                    // A null date is sent as the shared default date constant, so the date
                    // parameters are never NULL.
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {

                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrPayHoliday.dtmStartDate;

                }

                if (vdrPayHoliday.IsNull("dtmEndDate"))
                {

                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else
                {

                    rcmd.Parameters.Add("@dtmEndDate", SqlDbType.DateTime).Value = vdrPayHoliday.dtmEndDate;

                }

                // A null flag is sent as false.
                if (vdrPayHoliday.IsNull("blnHolidayHours"))
                {

                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = vdrPayHoliday.blnHolidayHours;

                }

                if (vdrPayHoliday.IsNull("dblHolsAllowance"))
                {

                    // This column and every numeric column after it follow the same rule: null
                    // becomes 0d, sent as SqlDbType.Float, which holds a C# double.
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = vdrPayHoliday.dblHolsAllowance;

                }

                if (vdrPayHoliday.IsNull("dblHolidayTaken"))
                {

                    rcmd.Parameters.Add("@dblHolidayTaken", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayTaken", SqlDbType.Float).Value = vdrPayHoliday.dblHolidayTaken;

                }

                if (vdrPayHoliday.IsNull("dblBFHolidayTaken"))
                {

                    rcmd.Parameters.Add("@dblBFHolidayTaken", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblBFHolidayTaken", SqlDbType.Float).Value = vdrPayHoliday.dblBFHolidayTaken;

                }

                if (vdrPayHoliday.IsNull("dblHolidayGPPer"))
                {

                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = vdrPayHoliday.dblHolidayGPPer;

                }

                if (vdrPayHoliday.IsNull("dblHolidayPayCreditsTaken"))
                {

                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", SqlDbType.Float).Value = vdrPayHoliday.dblHolidayPayCreditsTaken;

                }

                if (vdrPayHoliday.IsNull("dblBFHolidayPayCreditsAccrued"))
                {

                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsAccrued", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsAccrued", SqlDbType.Float).Value = vdrPayHoliday.dblBFHolidayPayCreditsAccrued;

                }

                if (vdrPayHoliday.IsNull("dblBFHolidayPayCreditsTaken"))
                {

                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsTaken", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsTaken", SqlDbType.Float).Value = vdrPayHoliday.dblBFHolidayPayCreditsTaken;

                }

                if (vdrPayHoliday.IsNull("dblHolidayPayCreditsAccruedThisPeriod"))
                {

                    rcmd.Parameters.Add("@dblHolidayPayCreditsAccruedThisPeriod", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayPayCreditsAccruedThisPeriod", SqlDbType.Float).Value = vdrPayHoliday.dblHolidayPayCreditsAccruedThisPeriod;

                }

                if (vdrPayHoliday.IsNull("dblHolidayCreditsAdjustment"))
                {

                    rcmd.Parameters.Add("@dblHolidayCreditsAdjustment", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayCreditsAdjustment", SqlDbType.Float).Value = vdrPayHoliday.dblHolidayCreditsAdjustment;

                }

                if (vdrPayHoliday.IsNull("dblBFHolCreditsAdjustment"))
                {

                    rcmd.Parameters.Add("@dblBFHolCreditsAdjustment", SqlDbType.Float).Value = 0d;

                }
                else
                {

                    rcmd.Parameters.Add("@dblBFHolCreditsAdjustment", SqlDbType.Float).Value = vdrPayHoliday.dblBFHolCreditsAdjustment;

                }

                // A null release flag is sent as false, the same default used for the
                // holiday-hours flag.
                if (vdrPayHoliday.IsNull("blnReleaseHolCreds"))
                {

                    rcmd.Parameters.Add("@blnReleaseHolCreds", SqlDbType.Bit).Value = false;

                }
                else
                {

                    rcmd.Parameters.Add("@blnReleaseHolCreds", SqlDbType.Bit).Value = vdrPayHoliday.blnReleaseHolCreds;

                }

                // The employee-holiday link defaults to 0 when null, the same default used for the
                // pay link.
                if (vdrPayHoliday.IsNull("lngFKEmployeeHoliday"))
                {

                    rcmd.Parameters.Add("@lngFKEmployeeHoliday", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFKEmployeeHoliday", SqlDbType.Int).Value = vdrPayHoliday.lngFKEmployeeHoliday;

                }

            }
            catch (SqlException ex)
            {

                ret = false;
                throw ex;

            }
            catch (Exception ex)
            {

                ret = false;
                throw ex;

            }
            // Both catch blocks rethrow, so this line is reached only after every parameter was
            // added, and it always returns true.
            return ret;

        }
    }
}
