/*
 * Copies one account-company row onto a caller-built stored-procedure command as integer
 * parameters. Only an update also gets the row key as @lngPK, and a null foreign key column is
 * sent as 0 rather than as a database null.
 */
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	internal class clsDALAccountCompanyParameter
	{

		public bool SetParameter(ref SqlCommand rcmd, 
			dstAccountCompany.tblAccountCompanyRow vdrAccountCompany,
			clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnSuccess = true;
						
			try
			{
				if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vdrAccountCompany.lngPKAccountCompany;
				}

				// IsNull is tested first because reading a null column through the typed property
				// throws.
				if(vdrAccountCompany.IsNull("lngFKAccount"))
				{
					rcmd.Parameters.Add("@lngFKAccount",SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKAccount",SqlDbType.Int).Value = vdrAccountCompany.lngFKAccount;
				}

				if(vdrAccountCompany.IsNull("lngFKCompany"))
				{
					rcmd.Parameters.Add("@lngFKCompany",SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKCompany",SqlDbType.Int).Value = vdrAccountCompany.lngFKCompany;
				}
			}
			
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (System.Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}
	}
}
