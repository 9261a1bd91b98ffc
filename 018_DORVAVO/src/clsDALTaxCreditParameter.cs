/*
 * Copies one tblTaxCredit row onto a stored-procedure command as typed parameters, ahead of an
 * insert or update that another data-access class runs. Null columns are replaced with defaults so
 * that no database null is sent: 0 for the Int fields, 0d for the Float fields and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for the three dates. The key parameter is added only
 * for updates.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
	internal class clsDALTaxCreditParameter
	{
		/// <summary>
		/// Parameters are appended to the caller's command, which must not already hold these
		/// names. The return value is true whenever the method returns; any failure, such as a
		/// column name that IsNull cannot find in the row's table, leaves as an exception.
		/// </summary>
		public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditRow vdrTaxCredit, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation )
		{
			bool vboolRetCode = true;
			try
			{
				// @lngPK comes from lngPKTaxCredit and is sent for Update only, so an Insert
				// command carries no key.
				if (venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrTaxCredit.lngPKTaxCredit;
				}
				// Each column is tested with IsNull by name before its typed property is read,
				// because the property throws on a null value.
				if (vdrTaxCredit.IsNull("lngFKEmployee") == true)
				{
					rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrTaxCredit.lngFKEmployee;
				}
				if (vdrTaxCredit.IsNull("lngTaxCreditType") == true)
				{
					rcmd.Parameters.Add("@lngTaxCreditType", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngTaxCreditType", System.Data.SqlDbType.Int).Value = vdrTaxCredit.lngTaxCreditType;
				}
				// The three dates share one fallback value, so a null start, stop or end date
				// reaches the database as that same default and can no longer be told apart from a
				// row that really held that date.
				if (vdrTaxCredit.IsNull("dtmStartDate") == true)
				{
					rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = vdrTaxCredit.dtmStartDate;
				}
				if (vdrTaxCredit.IsNull("dtmStopDate") == true)
				{
					rcmd.Parameters.Add("@dtmStopDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmStopDate", System.Data.SqlDbType.DateTime).Value = vdrTaxCredit.dtmStopDate;
				}
				if (vdrTaxCredit.IsNull("dtmEndDate") == true)
				{
					rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = vdrTaxCredit.dtmEndDate;
				}
				// The amounts go as SqlDbType.Float with 0d for null, so a missing rate, award
				// value or last-year amount is stored as zero.
				if (vdrTaxCredit.IsNull("dblDayRate") == true)
				{
					rcmd.Parameters.Add("@dblDayRate", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblDayRate", System.Data.SqlDbType.Float).Value = vdrTaxCredit.dblDayRate;
				}
				if (vdrTaxCredit.IsNull("dblAwardValue") == true)
				{
					rcmd.Parameters.Add("@dblAwardValue", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAwardValue", System.Data.SqlDbType.Float).Value = vdrTaxCredit.dblAwardValue;
				}
				if (vdrTaxCredit.IsNull("dblAmountPaidLastTaxYear") == true)
				{
					rcmd.Parameters.Add("@dblAmountPaidLastTaxYear", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAmountPaidLastTaxYear", System.Data.SqlDbType.Float).Value = vdrTaxCredit.dblAmountPaidLastTaxYear;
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
