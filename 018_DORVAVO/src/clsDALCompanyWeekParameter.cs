/*
 * Fills the parameters of a caller-built SQL command from one company-week row, choosing for each
 * column between the row's value and a fallback. For an update it first adds the row's key as
 * @lngPK. It then adds company, week number and three dates, sending 0 for a null number and the
 * shared default date for a null date. The command's text, connection and execution belong to the
 * caller, which must call this after creating the command and before running it.
 */
using System;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    class clsDALCompanyWeekParameter
    {
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // declarations
            bool xblnProcessed = true;
            try
            {
                // to update the table need to pass in the PK
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // An update adds six parameters and an insert five, since only the update
                    // carries the key; with a stored procedure the names, not the order, bind
                    // them.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyWeek.lngPKCompanyWeek;
                }
                // The null check must come before the typed property is read, because that
                // property throws on a null column; IsNull by name throws if the dataset has no
                // such column.
                if (vdrCompanyWeek.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyWeek.lngFKCompany;
                }
                if (vdrCompanyWeek.IsNull("lngWeekNumber"))
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = vdrCompanyWeek.lngWeekNumber;
                }
                if (vdrCompanyWeek.IsNull("dtmWeekStartDate"))
                {
                    // A null date is sent as the value held in clsDefaultColumnValues rather than
                    // as a database null.
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyWeek.dtmWeekStartDate;
                }
                if (vdrCompanyWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyWeek.dtmWeekEndDate;
                }
                if (vdrCompanyWeek.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyWeek.dtmPayDate;
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Each catch rethrows, so any return is true and a failure reaches the caller only
                // as the exception.
                xblnProcessed = false;
                throw err;
            }
            catch (Exception err)
            {
                xblnProcessed = false;
                throw err;
            }
            // return
            return xblnProcessed;
        }
    }
}
