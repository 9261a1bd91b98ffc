/*
 * Fills a caller's stored-procedure command with one resource schedule row's values, adding the
 * @lngPK key only in Update mode. Null columns never reach the database as nulls: the integers go
 * in as 0 and the effective date as clsDefaultColumnValues.dtm_DEFAULT_VALUE.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	internal class clsDALResourceScheduleParameter
	{
		public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnMethodSucceeded = true;
			//Sets the parameters for the SqlCommand.
			try
			{
				//Update parameters, add @PK
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrResourceSchedule.lngPKResourceSchedule;
				}
				if (vdrResourceSchedule.IsNull("lngFKUser")) {
					rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrResourceSchedule.lngFKUser;
				}
				if (vdrResourceSchedule.IsNull("lngenmDay")) {
					rcmd.Parameters.Add("@lngenmDay", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmDay", SqlDbType.Int).Value = vdrResourceSchedule.lngenmDay;
				}
				// The parameter is typed DateTime, so the fallback value must fall within SQL
				// Server's datetime range. Otherwise SqlClient throws when the command runs.
				if (vdrResourceSchedule.IsNull("dtmEffectiveDate")) {
					rcmd.Parameters.Add("@dtmEffectiveDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmEffectiveDate", SqlDbType.DateTime).Value = vdrResourceSchedule.dtmEffectiveDate;
				}

			}
			catch (SqlException objSQLException)
			{
				// Exceptions are passed on, so the method returns only true.
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
	}

}
