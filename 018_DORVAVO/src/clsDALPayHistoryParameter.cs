/*
 * Copies one tblPayHistoryRow into the named parameters of a SqlCommand that the caller builds and
 * later executes. For each of eight columns it checks the row for a database null and, when found,
 * sends a fixed default instead (0, 0d, false or clsDefaultColumnValues.dtm_DEFAULT_VALUE), so a
 * null column never reaches the statement as NULL. An update adds @lngPK first. The method only
 * appends to rcmd.Parameters, so it belongs between setting the command text and executing it,
 * once per command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Provides the SQL parameters for PayHistory class
    /// </summary>
    internal class clsDALPayHistoryParameter
    {
        #region SetParameter Method

        /// <summary>
        /// Sets the supplied command's parameters.
        /// </summary>
        /// <param name="rcmd">The sql command to use.</param>
        /// <param name="vdrPayHistory">A PayHistory object to get the data from.</param>
        /// <param name="venmSQLOperation">The type of sql operation to perform.</param>
        /// <returns>whether operation was successful.</returns>
        public bool SetParameter(
             ref SqlCommand rcmd,
             dstPayHistory.tblPayHistoryRow vdrPayHistory,
             clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is set false only just before an exception is rethrown, so a caller
            // that gets a return value always gets true; failure arrives as the exception.
            bool blnFlag = true;
            try
            {
                // Only updates get @lngPK, taken from lngPKPayHistory; the statement used for any
                // other operation must work without it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayHistory.lngPKPayHistory;
                }

                // Each column is tested by name before its typed property is read, so the getter
                // runs only when a value exists; a name missing from the table makes
                // DataRow.IsNull throw ArgumentException, which the handlers below rethrow.
                if (vdrPayHistory.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPayHistory.lngFKEmployee;
                }

                if (vdrPayHistory.IsNull("lngFKPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayFrequency", SqlDbType.Int).Value = vdrPayHistory.lngFKPayFrequency;
                }

                // A null start date becomes the shared default from clsDefaultColumnValues; any
                // value sent as SqlDbType.DateTime, the default included, must lie in the SQL
                // datetime range or execution fails.
                if (vdrPayHistory.IsNull("dtmStartDate"))
                {
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrPayHistory.dtmStartDate;
                }

                // A null flag is written as false, so the stored row cannot tell an unset flag
                // from a false one.
                if (vdrPayHistory.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = vdrPayHistory.blnSalaried;
                }

                // Rates, hours and salary go as SqlDbType.Float, a double; a row with dblPayRate
                // null and dblStdHours 37.5 sends @dblPayRate = 0 and @dblStdHours = 37.5.
                if (vdrPayHistory.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = vdrPayHistory.dblPayRate;
                }

                if (vdrPayHistory.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = vdrPayHistory.dblStdHours;
                }

                if (vdrPayHistory.IsNull("dblSalary"))
                {
                    rcmd.Parameters.Add("@dblSalary", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSalary", SqlDbType.Float).Value = vdrPayHistory.dblSalary;
                }

                // A null lngCalculationType is sent as 0, the same value an explicit zero
                // produces.
                if (vdrPayHistory.IsNull("lngCalculationType"))
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = vdrPayHistory.lngCalculationType;
                }
            }
            catch (SqlException ex)
            {
                // Both handlers clear the flag and rethrow the caught exception to the caller.
                blnFlag = false;

                throw ex;
            }
            catch (Exception ex)
            {
                blnFlag = false;

                throw ex;
            }
            // Reached only when every parameter was added without an exception.
            return blnFlag;
        }
        #endregion
    }
}
