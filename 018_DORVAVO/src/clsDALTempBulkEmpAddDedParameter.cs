/*
 * Turns one bulk employee addition/deduction row into named SqlCommand parameters for the insert
 * or update procedure. Null text columns are sent as empty strings and a null amount as zero, so
 * no parameter here is DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALTempBulkEmpAddDedParameter.
	/// </summary>
	///
	internal class clsDALTempBulkEmpAddDedParameter
	{
		// ------------------------ SetParameter method -------------------
        public bool SetParameter(ref SqlCommand rcmd, dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation venmSQLOperation)
		{
            Boolean blnSuccess = true;

			try
			{
                // Only an update sends the row's key; an insert command carries no @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) // '"@lngPK",        local filed name
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempBulkEmpAddDed.lngPKTempBulkEmpAddDed;

				// A null employee number, name or description is sent as an empty NChar string. No
				// parameter Size is set, so the provider infers the length from each value.
				if (vdrTempBulkEmpAddDed.IsNull("strEmployeeNumber"))	// '"@strEmployeeNumber", local filed name
					rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NChar).Value = "";
				else
					rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NChar).Value = vdrTempBulkEmpAddDed.strEmployeeNumber;

				if (vdrTempBulkEmpAddDed.IsNull("strEmployeeName"))	// '"@strEmployeeName", local filed name
					rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NChar).Value = "";
				else
					rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NChar).Value = vdrTempBulkEmpAddDed.strEmployeeName;

				if (vdrTempBulkEmpAddDed.IsNull("strDescription"))	// '"@strDescription", local filed name
					rcmd.Parameters.Add("@strDescription", SqlDbType.NChar).Value = "";
				else
					rcmd.Parameters.Add("@strDescription", SqlDbType.NChar).Value = vdrTempBulkEmpAddDed.strDescription;

				// A null amount is sent as 0d, the double value matching SqlDbType.Float; for
				// example a missing amount goes to the procedure as 0.0.
				if (vdrTempBulkEmpAddDed.IsNull("dblAmount"))	// '"@dblAmount", local filed name
					rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = vdrTempBulkEmpAddDed.dblAmount;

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

			return blnSuccess;
		}
		// SetParameter method

	}
}
