using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Code to set the parameters that are passed to 
    /// an SQL INSERT, UPDATE and DELETE statement 
    /// based on the current state of the 
    /// dstPeriodWeekRecord that is passed 
    /// into this function.  This information is set onto 
    /// the SqlCommand that gets passed in.
    /// </summary>
    ///
    /// <lastupdated>
    ///     01/06/2020
    /// </lastupdated>
    internal class clsDALPeriodWeekParameter
    {

        /// <summary>
        /// Adds one parameter per column to the command; call once per fresh command, as repeating
        /// it duplicates parameter names. Only Update gets the key.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
                                 dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
                                 clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                // Stored Proc:  PRIMARY KEY used as Parameter on AmendPKPeriodWeek
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is sent only for updates, so the insert procedure must not declare
                    // @lngPK.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = (int)vdrPeriodWeek.lngPKPeriodWeek;
                }

                // Stored Proc:  Set parameter object for AmendFKLUTaxYear
                if (!vdrPeriodWeek.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", System.Data.SqlDbType.Int).Value = (int)vdrPeriodWeek.lngFKLUTaxYear;
                }
                else
                {
                    // A missing tax year is sent as 0, not DBNull, so it cannot be told apart from
                    // key 0.
                    rcmd.Parameters.Add("@lngFKLUTaxYear", System.Data.SqlDbType.Int).Value = (int)0;
                }

                // Stored Proc:  Set parameter object for AmendWeekNumber
                if (!vdrPeriodWeek.IsNull("lngWeekNumber"))
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = (int)vdrPeriodWeek.lngWeekNumber;
                }
                else
                {
                    // A missing week number becomes 0.
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = (int)0;
                }

                // Stored Proc:  Set parameter object for AmendWeekStartDate
                if (!vdrPeriodWeek.IsNull("dtmWeekStartDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = (DateTime)vdrPeriodWeek.dtmWeekStartDate;
                }
                else
                {
                    // Null dates use the shared default date so the DateTime column never receives
                    // DBNull; that default must fall within the SQL DateTime range, which starts
                    // in 1753.
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = (DateTime)clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }

                // Stored Proc:  Set parameter object for AmendWeekEndDate
                if (!vdrPeriodWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = (DateTime)vdrPeriodWeek.dtmWeekEndDate;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = (DateTime)clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }

                // Stored Proc:  Set parameter object for AmendPayDate
                if (!vdrPeriodWeek.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = (DateTime)vdrPeriodWeek.dtmPayDate;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = (DateTime)clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnSuccess = false;
                // The rethrow resets the stack trace; blnSuccess is only ever returned as true.
                throw SQLExcep;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

    }
}
