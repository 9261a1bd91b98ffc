/*
 * Copies an activity detail row from a typed dataset into SQL command parameters for an insert or
 * update. Null integer columns become 0, and null date columns become
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE. The key is included only for an update.
 */
#region clsDALActivityDetailParameter

#region Using

using System;
using System.Data.SqlClient;
#endregion

namespace DORVAVO
{
    internal class clsDALActivityDetailParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
            Datasets.Standard.dstActivityDetail.tblActivityDetailRow vdrActivityDetail,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean lblnResult = true;
            try
            {
                // On an update the row's lngPKActivityDetail is sent as @lngPK, and any other
                // operation omits it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrActivityDetail.lngPKActivityDetail;
                }
                // The IsNull check guards the typed property, which would throw on a null column;
                // a missing activity or assignee is sent as 0.
                if (vdrActivityDetail.IsNull("lngFKActivity"))
                {
                    rcmd.Parameters.Add("@lngFKActivity", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKActivity", System.Data.SqlDbType.Int).Value = vdrActivityDetail.lngFKActivity;
                }
                if (vdrActivityDetail.IsNull("lngFKAssignedTo"))
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAssignedTo", System.Data.SqlDbType.Int).Value = vdrActivityDetail.lngFKAssignedTo;
                }
                // Missing start, end and created times are each replaced by the shared default
                // date rather than NULL. The stored value then depends on whatever
                // clsDefaultColumnValues holds, so a round trip gives that date back in place of
                // an empty value.
                if (vdrActivityDetail.IsNull("dtmStart"))
                {
                    rcmd.Parameters.Add("@dtmStart", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStart", System.Data.SqlDbType.DateTime).Value = vdrActivityDetail.dtmStart;
                }
                if (vdrActivityDetail.IsNull("dtmEnd"))
                {
                    rcmd.Parameters.Add("@dtmEnd", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEnd", System.Data.SqlDbType.DateTime).Value = vdrActivityDetail.dtmEnd;
                }
                if (vdrActivityDetail.IsNull("dtmCreated"))
                {
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = vdrActivityDetail.dtmCreated;
                }
                // A null progress is sent as 0, the same substitute the integer foreign keys use.
                if (vdrActivityDetail.IsNull("lngenmProgress"))
                {
                    rcmd.Parameters.Add("@lngenmProgress", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmProgress", System.Data.SqlDbType.Int).Value = vdrActivityDetail.lngenmProgress;
                }
            }
            catch (SqlException vobjActivityDetail)
            {
                // Setting the flag here has no effect on the result because the exception is
                // rethrown straight away.
                lblnResult = false;
                throw vobjActivityDetail;
            }
            catch (Exception vobjActivityDetail)
            {
                lblnResult = false;
                throw vobjActivityDetail;
            }
            // Always true when reached, since every failure leaves by an exception.
            return lblnResult;
        }

    }
}
#endregion 
