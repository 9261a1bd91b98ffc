/*
 * Copies one department-costing row into a SqlCommand's parameter collection so that a
 * stored-procedure insert or update can run. The caller builds the command and passes in the
 * operation type. For Update, the row's key is sent first as @lngPK. Four data columns follow, and
 * each is replaced by zero when the column holds DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	class clsDALDepartmentCostingParameter
	{
		public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, clsEnum.enmSQLOperation venmSQLOperation)
		{
			Boolean blnSuccessful = true;
			try
			{
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrDepartmentCosting.lngPKDepartmentCosting;
				}
				// Each column is tested with IsNull before it is read, because the typed row
				// property throws on DBNull. A null allocation percentage, for example, reaches
				// the database as 0.0, which is the same value as an explicit zero.
				if (vdrDepartmentCosting.IsNull("lngFKEmployee"))
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrDepartmentCosting.lngFKEmployee;
				}
				if (vdrDepartmentCosting.IsNull("lngFKDepartment"))
				{
					rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrDepartmentCosting.lngFKDepartment;
				}
				if (vdrDepartmentCosting.IsNull("dblAllocationPercentage"))
				{
					rcmd.Parameters.Add("@dblAllocationPercentage", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAllocationPercentage", SqlDbType.Float).Value = vdrDepartmentCosting.dblAllocationPercentage;
				}
				if (vdrDepartmentCosting.IsNull("lngDepartmentIndex"))
				{
					rcmd.Parameters.Add("@lngDepartmentIndex", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngDepartmentIndex", SqlDbType.Int).Value = vdrDepartmentCosting.lngDepartmentIndex;
				}
			}
			catch (SqlException excep)
			{
				blnSuccessful = false;
				throw excep;
			}
			catch (Exception excep)
			{
				blnSuccessful = false;
				throw excep;
			}
			return blnSuccessful;
		}
	}
}
