 /*
  * Fills a caller's stored-procedure command with one parameter per column of a shared PL row, so
  * the same row can drive either an insert or an update call. Each column is tested for null first
  * and, when null, is sent as a fixed default (0, 0d, false, an empty string or
  * clsDefaultColumnValues.dtm_DEFAULT_VALUE) instead of DBNull, so no database null leaves this
  * method. The only difference between operations is whether the row's key is added.
  */
 using System;
 using System.Data;
 using System.Data.SqlClient;
 
 using DORVAVO.Datasets.Standard;
 
 namespace DORVAVO
 {
	internal class clsDALPaySharedPLParameter
	{
		/// <summary>
		/// This method sets the parameters for the relevant stored procedure
		/// to be executed based on vdrPaySharedPL that is passed in.
		/// The method returns True if the method is successful, otherwise, it returns False.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
			                           clsEnum.enmSQLOperation venmSQLOperation)
                    
		{
			// Only the catch blocks set this to false, and both rethrow, so any call that returns
			// normally returns true.
			bool blnSuccess = true;
 
			try
			{
				// For Update operation, set PK parameter which is always the first Parameter.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// Insert calls skip this, so the row's key is sent only when an existing row
					// is being updated.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaySharedPL.lngPKPaySharedPL;
				}
				

				// IsNull by column name is checked first because reading the typed property of a
				// null column in a generated dataset row throws StrongTypingException.
				if (vdrPaySharedPL.IsNull("lngFKPay"))
				{
					// A null foreign key is sent as 0, so the procedure receives the same value
					// for a missing pay link as for a key of 0.
					rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPaySharedPL.lngFKPay;
				}
				

				if (vdrPaySharedPL.IsNull("lngFKPartnerDetails"))
				{
					rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = vdrPaySharedPL.lngFKPartnerDetails;
				}
				

				if (vdrPaySharedPL.IsNull("dtmSharedPLThisPeriodStartDate"))
				{
					// Null dates go out as the shared default date constant, the same value used
					// for a null end date below.
					rcmd.Parameters.Add("@dtmSharedPLThisPeriodStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmSharedPLThisPeriodStartDate", SqlDbType.DateTime).Value = vdrPaySharedPL.dtmSharedPLThisPeriodStartDate;
				}
				

				if (vdrPaySharedPL.IsNull("dtmSharedPLThisPeriodEndDate"))
				{
					rcmd.Parameters.Add("@dtmSharedPLThisPeriodEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmSharedPLThisPeriodEndDate", SqlDbType.DateTime).Value = vdrPaySharedPL.dtmSharedPLThisPeriodEndDate;
				}
				

				if (vdrPaySharedPL.IsNull("dblSharedPLThisPeriodAmount"))
				{
					rcmd.Parameters.Add("@dblSharedPLThisPeriodAmount", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSharedPLThisPeriodAmount", SqlDbType.Float).Value = vdrPaySharedPL.dblSharedPLThisPeriodAmount;
				}
				

				if (vdrPaySharedPL.IsNull("blnSharedPLNotDue"))
				{
					rcmd.Parameters.Add("@blnSharedPLNotDue", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSharedPLNotDue", SqlDbType.Bit).Value = vdrPaySharedPL.blnSharedPLNotDue;
				}
				

				if (vdrPaySharedPL.IsNull("strSharedPLNotDueReason"))
				{
					// NVarChar is added without a size, so the provider sizes the parameter from
					// the length of the value it is given.
					rcmd.Parameters.Add("@strSharedPLNotDueReason", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSharedPLNotDueReason", SqlDbType.NVarChar).Value = vdrPaySharedPL.strSharedPLNotDueReason;
				}
				

				if (vdrPaySharedPL.IsNull("dblBFSplitDaysTaken"))
				{
					rcmd.Parameters.Add("@dblBFSplitDaysTaken", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSplitDaysTaken", SqlDbType.Float).Value = vdrPaySharedPL.dblBFSplitDaysTaken;
				}
				

				if (vdrPaySharedPL.IsNull("dblSplitDaysTakenThisPeriod"))
				{
					rcmd.Parameters.Add("@dblSplitDaysTakenThisPeriod", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSplitDaysTakenThisPeriod", SqlDbType.Float).Value = vdrPaySharedPL.dblSplitDaysTakenThisPeriod;
				}
				

				if (vdrPaySharedPL.IsNull("lngWeekNo"))
				{
					rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = vdrPaySharedPL.lngWeekNo;
				}
			}
			catch (SqlException myException)
			{
				blnSuccess = false;
				throw myException;
			}
			catch (Exception myException)
			{
				blnSuccess = false;
				throw myException;
			}
			return blnSuccess;
		}
	}
}
