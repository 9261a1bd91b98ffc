/*
 * Turns an execution log row into parameters on a caller's stored-procedure command, adding @lngPK
 * only for Update. Null columns become an empty string, zero, or the shared default date from
 * clsDefaultColumnValues, so no parameter is sent as NULL.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{	
	internal class clsDALExecutionLogParameter
	{
		#region Set Stored Procedure Parameters
				
		// PARAMETERS, ADD PARAMETERS AND VALUES TO STORED PROCEDURE
		
		public bool SetParameter( ref SqlCommand rcmd, dstExecutionLog.tblExecutionLogRow vdrExecutionLog, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation ) 
		{
			bool blnSuccess = true;
						
			try
			{
				if( venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update )
				{
				    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrExecutionLog.lngPKExecutionLog; 
				}
				
				if( vdrExecutionLog.IsNull("strExecutionCode") )
				{
				    // NVarChar is given no size, so SqlClient infers it from the value; a null
				    // code goes out as an empty string.
				    rcmd.Parameters.Add("@strExecutionCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
				    rcmd.Parameters.Add("@strExecutionCode", System.Data.SqlDbType.NVarChar).Value = vdrExecutionLog.strExecutionCode;
				}
				
				if( vdrExecutionLog.IsNull("dtmCreated") )
				{
				    // A missing creation time is replaced by the shared default constant, not by
				    // the current time.
				    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
				    rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime).Value = vdrExecutionLog.dtmCreated;
				}
				
				if( vdrExecutionLog.IsNull("lngFKUser") )
				{
				    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrExecutionLog.lngFKUser;
				}

			}
#pragma warning disable 0168
			catch( SqlException SQLexc )
#pragma warning restore 0168
			{
				blnSuccess = false;
				throw;
			}
			catch( Exception Exc )
			{
				blnSuccess = false;
				throw;
			}
			
			return blnSuccess;
		}
		
		#endregion
	}
}
