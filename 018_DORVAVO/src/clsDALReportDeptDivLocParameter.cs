/*
 * Copies the fields of one tblReportDeptDivLoc row onto a stored-procedure command as typed Int
 * parameters, for an insert or update that another data-access class then runs. A null column is
 * sent as 0 rather than as a database null, and the key parameter is added only for updates.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
	internal class clsDALReportDeptDivLocParameter
	{
		/// <summary>
		/// Each call appends parameters to the command it is given, so that command must start
		/// without these names; a second call on it would add each name twice. It returns true
		/// whenever it returns, because any failure leaves as an exception.
		/// </summary>
		public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation )
		{
			bool vboolRetCode = true;
			try
			{
				// Only Update sends @lngPK, taken from lngPKReportDeptDivLoc; for any other
				// operation the stored procedure receives no key.
				if (venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngPKReportDeptDivLoc;
				}
				// IsNull is checked by column name before the typed property is read, because
				// reading a null typed-dataset column through its property throws. The null case
				// sends 0, so once written a missing value cannot be told apart from a real 0.
				if (vdrReportDeptDivLoc.IsNull("lngFKReport") == true)
				{
					rcmd.Parameters.Add("@lngFKReport", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKReport", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngFKReport;
				}
				if (vdrReportDeptDivLoc.IsNull("lngFKCompany") == true)
				{
					rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngFKCompany;
				}
				if (vdrReportDeptDivLoc.IsNull("lngLevelCbo1") == true)
				{
					rcmd.Parameters.Add("@lngLevelCbo1", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLevelCbo1", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngLevelCbo1;
				}
				if (vdrReportDeptDivLoc.IsNull("lngLevelCbo2") == true)
				{
					rcmd.Parameters.Add("@lngLevelCbo2", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLevelCbo2", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngLevelCbo2;
				}
				if (vdrReportDeptDivLoc.IsNull("lngLevelCbo3") == true)
				{
					rcmd.Parameters.Add("@lngLevelCbo3", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLevelCbo3", System.Data.SqlDbType.Int).Value = vdrReportDeptDivLoc.lngLevelCbo3;
				}
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
	}
}
