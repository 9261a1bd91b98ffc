using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	///<summary>
	///Provides object of type SQLCommand that can be passed to
	///the stored procedures that insert or update a row in tblRTIDetails.
	///</summary>
	internal class clsDALRTIDetailsParameter
	{
		///<summary>
		///Sets parameters of SqlCommand for an insert/update operation.
		///</summary>
		///<param name="rcmd">Reference to instance of SqlCommand object to be passed to the stored procedure.</param>
		///<param name="vdrRTIDetails">DataRow object supplying the data value to be passed to stored procedure.</param>
		///<param name="venmSQLOperation">Pass "Update" to include the primary key, else use other choices</param>
		public bool SetParameter(ref SqlCommand rcmd, dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnRetVal = true;
			try
			{
				// Only updates carry the key. The insert procedure must therefore not declare
				// @lngPK without a default.
				if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrRTIDetails.lngPKRTIDetails;
				// A null foreign key is sent as 0, not DBNull. The procedure receives 0 for "no
				// log", and any foreign key constraint must accept that or the write fails.
				if (vdrRTIDetails.IsNull("lngFKRTILog"))
					rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrRTIDetails.lngFKRTILog;
				// A null name list is stored as an empty string, so null and empty cannot be told
				// apart after saving.
				if (vdrRTIDetails.IsNull("strCompanyNames"))
					rcmd.Parameters.Add("@strCompanyNames", SqlDbType.NText).Value = "";
				else
					rcmd.Parameters.Add("@strCompanyNames", SqlDbType.NText).Value = vdrRTIDetails.strCompanyNames;
				
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}

			return blnRetVal;
		}
	}
}
