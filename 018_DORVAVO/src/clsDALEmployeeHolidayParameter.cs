/*
 * Fills a stored-procedure SqlCommand with the parameters for one employee holiday row, for use by
 * the insert and update calls. Each column is checked with IsNull first. A null becomes a fixed
 * default instead of DBNull: 0 for integers, 0.0 for floats and the shared default date constant
 * for dates. @lngPK is added only for updates, and the caller keeps and runs the command
 * afterwards.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds parameter for tblEmployeeHoliday table
    /// </summary>
    internal class clsDALEmployeeHolidayParameter
    {
        /// <summary>
        /// Sets all the dataparameters and returns the command
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrEmployeeHoliday"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Stays true on every normal return, because both catch blocks rethrow and a failure
            // reaches the caller as an exception.
            bool blnSetOK = true;

            try
            {
                // Only updates identify the row through @lngPK, and the key is read without an
                // IsNull check, so an update row must carry it; an insert command gets no key
                // parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeHoliday.lngPKEmployeeHoliday;
                }

                // Reading a typed row property whose column is null throws, so IsNull must come
                // first. The column name string must match the dataset column exactly, or IsNull
                // itself throws.
                if (vdrEmployeeHoliday.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeHoliday.lngFKEmployee;
                }

                if (vdrEmployeeHoliday.IsNull("lngenmAbsenceType"))
                {
                    rcmd.Parameters.Add("@lngenmAbsenceType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngenmAbsenceType", System.Data.SqlDbType.Int).Value = vdrEmployeeHoliday.lngenmAbsenceType;
                }

                if (vdrEmployeeHoliday.IsNull("dtmStartDate"))
                {
                    // A null start date goes out as the shared default date constant rather than
                    // DBNull, and the end date below follows the same rule.
                    rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {

                    rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeHoliday.dtmStartDate;
                }

                if (vdrEmployeeHoliday.IsNull("dtmEndDate"))
                {
                    rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {

                    rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeHoliday.dtmEndDate;
                }

                if (vdrEmployeeHoliday.IsNull("dblHolidayTaken"))
                {
                    // Worked case: a row with a null dblHolidayTaken and a dblHolidayHoursTaken of
                    // 7.5 sends @dblHolidayTaken = 0.0 and @dblHolidayHoursTaken = 7.5;
                    // SqlDbType.Float carries a double.
                    rcmd.Parameters.Add("@dblHolidayTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayTaken", System.Data.SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayTaken;
                }

                if (vdrEmployeeHoliday.IsNull("dblHolidayHoursTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayHoursTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayHoursTaken", System.Data.SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayHoursTaken;
                }

                if (vdrEmployeeHoliday.IsNull("dblHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {

                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrEmployeeHoliday.dblHolidayPayCreditsTaken;
                }

                // The actual pay credits value is defaulted separately from
                // dblHolidayPayCreditsTaken, so one can be 0.0 while the other carries a value.
                if (vdrEmployeeHoliday.IsNull("dblActualHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblActualHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {

                    rcmd.Parameters.Add("@dblActualHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrEmployeeHoliday.dblActualHolidayPayCreditsTaken;
                }
            }
            catch (SqlException exception)
            {
                blnSetOK = false;

                throw exception;
            }
            catch (Exception exception)
            {
                blnSetOK = false;

                throw exception;
            }

            return blnSetOK;
        }
    }
}
