using System;
using System.Data;
using System.Data.SqlClient; 
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// This class sets the sql command parameters for PaySAP
	/// </summary>
	internal class clsDALPaySAPParameter
	{ 
       /// <summary>
       /// This method is to add parameter into a sql command by using the parameters from the given data row
       /// </summary>
       /// <param name="rcmd">This parameter is the sql command which needs to be added the parameter</param>
       /// <param name="vdrPaySAP">This parameter is the data row to get value for the parameters
       /// which need to be added into the sql command</param>
       /// <param name="venmSQLOperation">This parameter is used to indicate which sql statement the command will be used on</param>
       /// <returns>A bool value to indicate the status of the process is success or not</returns>
		public bool SetParameter(ref SqlCommand rcmd, dstPaySAP.tblPaySAPRow vdrPaySAP, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnReturn = true;
			
			try
			{
				// Only the update needs the key. Insert leaves the key out because the stored
				// procedure creates it.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaySAP.lngPKPaySAP;
				}
				// Null columns are never sent as DBNull. Each one gets a fixed default instead, so
				// the stored procedure cannot tell a missing value from a real 0, false or empty
				// string.
				if (vdrPaySAP.IsNull("lngFKPay"))
				{
					rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPaySAP.lngFKPay;
				}
				if (vdrPaySAP.IsNull("dtmSAPStartDate"))
				{
					// Both dates fall back to the shared default date rather than NULL, so code
					// reading this data must treat that value as "not set".
					rcmd.Parameters.Add("@dtmSAPStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmSAPStartDate", SqlDbType.DateTime).Value = vdrPaySAP.dtmSAPStartDate;
				}
				if (vdrPaySAP.IsNull("dtmSAPEndDate"))
				{
					rcmd.Parameters.Add("@dtmSAPEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmSAPEndDate", SqlDbType.DateTime).Value = vdrPaySAP.dtmSAPEndDate;
				}
				if (vdrPaySAP.IsNull("dblSAPAmount"))
				{
					rcmd.Parameters.Add("@dblSAPAmount", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSAPAmount", SqlDbType.Float).Value = vdrPaySAP.dblSAPAmount;
				}
				if (vdrPaySAP.IsNull("blnSAPNotDue"))
				{
					rcmd.Parameters.Add("@blnSAPNotDue", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSAPNotDue", SqlDbType.Bit).Value = vdrPaySAP.blnSAPNotDue;
				}
				if (vdrPaySAP.IsNull("strSAPNotDueReason"))
				{
					// An empty string is stored for a missing reason, so no reason and an empty
					// reason end up the same.
					rcmd.Parameters.Add("@strSAPNotDueReason", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSAPNotDueReason", SqlDbType.NVarChar).Value = vdrPaySAP.strSAPNotDueReason;
				}
				if (vdrPaySAP.IsNull("dblBFKITDays"))
				{
					rcmd.Parameters.Add("@dblBFKITDays", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFKITDays", SqlDbType.Float).Value = vdrPaySAP.dblBFKITDays;
				}
				if (vdrPaySAP.IsNull("dblKITDays"))
				{
					rcmd.Parameters.Add("@dblKITDays", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblKITDays", SqlDbType.Float).Value = vdrPaySAP.dblKITDays;
				}
				if (vdrPaySAP.IsNull("lngWeekNo"))
				{
					rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWeekNo", SqlDbType.Int).Value = vdrPaySAP.lngWeekNo;
				}
				if (vdrPaySAP.IsNull("blnFirstSixWeeks"))
				{
					rcmd.Parameters.Add("@blnFirstSixWeeks", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnFirstSixWeeks", SqlDbType.Bit).Value = vdrPaySAP.blnFirstSixWeeks;
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// The flag is set and then the exception is rethrown, so callers never receive
				// false; parameters added before the failure stay on the command.
				blnReturn=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnReturn=false;
				throw ex;
			}
			return blnReturn;
		}
	}
}
