/*
 * Turns one scheduled-period row into named SqlCommand parameters for the insert or update
 * procedure. Null columns are replaced with fixed values, so none of these parameters is sent as
 * DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALScheduledPeriodParameter.
	/// </summary>
	///
	internal class clsDALScheduledPeriodParameter
	{
		// ------------------------ SetParameter method -------------------
        public bool SetParameter(ref SqlCommand rcmd, dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, clsEnum.enmSQLOperation venmSQLOperation)
		{
            Boolean blnSuccess = true;
			try
			{
                // The key parameter is added only for Update, so an insert command carries no
                // @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) // '"@lngPK",        local filed name
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrScheduledPeriod.lngPKScheduledPeriod;

				// A null foreign key is sent as 0, so the procedure receives the same value for a
				// missing schedule as for key 0.
				if (vdrScheduledPeriod.IsNull("lngFKResourceSchedule"))	// '"@lngFKResourceSchedule", local filed name
					rcmd.Parameters.Add("@lngFKResourceSchedule", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKResourceSchedule", SqlDbType.Int).Value = vdrScheduledPeriod.lngFKResourceSchedule;

				// Null start and end times are replaced by
				// clsDefaultColumnValues.dtm_DEFAULT_VALUE and sent with SqlDbType.Time.
				if (vdrScheduledPeriod.IsNull("dtmStartTime"))	// '"@dtmStartTime", local filed name
					rcmd.Parameters.Add("@dtmStartTime", SqlDbType.Time).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmStartTime", SqlDbType.Time).Value = vdrScheduledPeriod.dtmStartTime;

				if (vdrScheduledPeriod.IsNull("dtmEndTime"))	// '"@dtmEndTime", local filed name
					rcmd.Parameters.Add("@dtmEndTime", SqlDbType.Time).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmEndTime", SqlDbType.Time).Value = vdrScheduledPeriod.dtmEndTime;

			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			// Every exception is rethrown, so any value this method returns is true.
			return blnSuccess;
		}
		// SetParameter method

	}
}
