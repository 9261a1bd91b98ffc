/*
 * Copies one company four-week row from a typed dataset into SQL command parameters for an insert
 * or update. Null integer columns become 0, and null date columns become
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE. The primary key is added only for an update.
 */
#region clsDALCompanyFourWeekParameter

#region Using

using System;
using System.Data.SqlClient;
#endregion

namespace DORVAVO
{
    internal class clsDALCompanyFourWeekParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
            Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean lblnResult = true;
            try
            {
                // Only an update sends lngPKCompanyFourWeek as @lngPK. Any other operation leaves
                // the key out.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngPKCompanyFourWeek;
                }
                // The null check comes before the typed property read, which would throw on a null
                // column; a missing company or week number is sent as 0.
                if (vdrCompanyFourWeek.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngFKCompany;
                }
                if (vdrCompanyFourWeek.IsNull("lngWeekNumber"))
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumber", System.Data.SqlDbType.Int).Value = vdrCompanyFourWeek.lngWeekNumber;
                }
                // The start, end and pay dates each fall back to the shared default date
                // independently. A row with only a start date therefore sends that start date
                // together with the default for both the end date and the pay date.
                if (vdrCompanyFourWeek.IsNull("dtmWeekStartDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekStartDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmWeekStartDate;
                }
                if (vdrCompanyFourWeek.IsNull("dtmWeekEndDate"))
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWeekEndDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmWeekEndDate;
                }
                if (vdrCompanyFourWeek.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyFourWeek.dtmPayDate;
                }
            }
            catch (SqlException vobjCompanyFourWeek)
            {
                // Both catch blocks rethrow after setting the flag, so callers get either true or
                // the exception.
                lblnResult = false;
                throw vobjCompanyFourWeek;
            }
            catch (Exception vobjCompanyFourWeek)
            {
                lblnResult = false;
                throw vobjCompanyFourWeek;
            }
            // Returns true once all five column parameters, plus the key for an update, have been
            // appended.
            return lblnResult;
        }

    }
}
#endregion 
