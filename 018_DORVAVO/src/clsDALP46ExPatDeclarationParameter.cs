/*
 * Puts one P46 expat declaration row's values into a SqlCommand as stored-procedure parameters,
 * ahead of an insert or update that the caller runs. The operation type decides only whether the
 * row's key goes in as @lngPK. Each remaining column is read only after an IsNull check, because
 * typed row properties throw on DBNull, and a null is replaced by false, an empty string or a
 * default date.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	class clsDALP46ExPatDeclarationParameter
	{
		public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, clsEnum.enmSQLOperation venmSQLOperation)
		{
			Boolean blnSuccessful = true;
			try
			{
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration;
				}
				if (vdrP46ExPatDeclaration.IsNull("lngFKEmployee"))
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrP46ExPatDeclaration.lngFKEmployee;
				}
				if (vdrP46ExPatDeclaration.IsNull("blnEUCommonWealthCitizen"))
				{
					rcmd.Parameters.Add("@blnEUCommonWealthCitizen", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnEUCommonWealthCitizen", SqlDbType.Bit).Value = vdrP46ExPatDeclaration.blnEUCommonWealthCitizen;
				}
				// Text columns here are sent as VarChar, with the size inferred from each value,
				// unlike the NVarChar used for invoice item names.
				if (vdrP46ExPatDeclaration.IsNull("strStatement"))
				{
					rcmd.Parameters.Add("@strStatement", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strStatement", SqlDbType.VarChar).Value = vdrP46ExPatDeclaration.strStatement;
				}
				if (vdrP46ExPatDeclaration.IsNull("blnSLoan"))
				{
					rcmd.Parameters.Add("@blnSLoan", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSLoan", SqlDbType.Bit).Value = vdrP46ExPatDeclaration.blnSLoan;
				}
				if (vdrP46ExPatDeclaration.IsNull("blnEPM6Scheme"))
				{
					rcmd.Parameters.Add("@blnEPM6Scheme", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnEPM6Scheme", SqlDbType.Bit).Value = vdrP46ExPatDeclaration.blnEPM6Scheme;
				}
				// A missing start date is sent as clsDefaultColumnValues.dtm_DEFAULT_VALUE rather
				// than DBNull; readers that need to tell an unset date apart must compare against
				// that same default.
				if (vdrP46ExPatDeclaration.IsNull("dtmStartDate"))
				{
					rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmStartDate", SqlDbType.DateTime).Value = vdrP46ExPatDeclaration.dtmStartDate;
				}
				// Status, error and correlation ID fall back to empty strings, so a declaration
				// with none of them recorded sends three empty strings rather than NULLs.
				if (vdrP46ExPatDeclaration.IsNull("strP46ExPatStatus"))
				{
					rcmd.Parameters.Add("@strP46ExPatStatus", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP46ExPatStatus", SqlDbType.VarChar).Value = vdrP46ExPatDeclaration.strP46ExPatStatus;
				}
				if (vdrP46ExPatDeclaration.IsNull("strP46ExPatError"))
				{
					rcmd.Parameters.Add("@strP46ExPatError", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP46ExPatError", SqlDbType.VarChar).Value = vdrP46ExPatDeclaration.strP46ExPatError;
				}
				if (vdrP46ExPatDeclaration.IsNull("strP46ExPatCorrelationID"))
				{
					rcmd.Parameters.Add("@strP46ExPatCorrelationID", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP46ExPatCorrelationID", SqlDbType.VarChar).Value = vdrP46ExPatDeclaration.strP46ExPatCorrelationID;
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
