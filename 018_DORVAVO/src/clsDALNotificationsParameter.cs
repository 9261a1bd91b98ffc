/*
 * Copies every column of a typed notifications row into parameters on a stored-procedure command
 * passed in by ref, for inserts and updates. Only an Update gets the key parameter, taken from
 * lngPKNotifications, and an Insert leaves it out. Each column is checked with IsNull first and
 * replaced by a fixed default when null: 0 for Int, an empty string for NVarChar and Xml, 0d for
 * Float, false for Bit and clsDefaultColumnValues.dtm_DEFAULT_VALUE for DateTime. The command
 * grows in place, and nothing here sets its text, connection or executes it.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
	/// <summary>
	/// Being internal, this class can only be used by code in the same assembly.
	/// </summary>
	internal class clsDALNotificationsParameter
	{
		/// <summary>
		/// Adds the parameters to rcmd and returns true, and any failure is rethrown rather than
		/// reported as false. Calling it twice on one command adds every parameter a second time,
		/// so one call fills one command.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstNotifications.tblNotificationsRow vdrNotifications, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnRtn = true;
			try
			{
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// Worked case: an Update of a row with lngPKNotifications 12, lngFKCompany
					// null and lngFormType 3 sends @lngPK 12, @lngFKCompany 0 and @lngFormType 3,
					// while the same row as an Insert sends no @lngPK.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNotifications.lngPKNotifications;
				}
				// The IsNull check must come before the typed property is read, because a typed
				// dataset's property getter throws a StrongTypingException on a DBNull column.
				// Null columns reach the procedure as 0, not SQL NULL, so a null company key and a
				// key of 0 look the same there.
				if (vdrNotifications.IsNull("lngFKCompany"))
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNotifications.lngFKCompany;
				}
				if (vdrNotifications.IsNull("datIssueDate"))
				{
					// A DateTime parameter cannot take an empty string, so the default date
					// is sent, as for every other null date column.
					rcmd.Parameters.Add("@datIssueDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@datIssueDate", SqlDbType.DateTime).Value = vdrNotifications.datIssueDate;
				}
				if (vdrNotifications.IsNull("datReceivedDate"))
				{
					rcmd.Parameters.Add("@datReceivedDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@datReceivedDate", SqlDbType.DateTime).Value = vdrNotifications.datReceivedDate;
				}
				// Null text columns are sent as an empty string, so the procedure cannot tell a
				// null from a genuinely empty value.
				if (vdrNotifications.IsNull("strTaxYearEnd"))
				{
					rcmd.Parameters.Add("@strTaxYearEnd", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTaxYearEnd", SqlDbType.NVarChar).Value = vdrNotifications.strTaxYearEnd;
				}
				if (vdrNotifications.IsNull("lngFormType"))
				{
					rcmd.Parameters.Add("@lngFormType", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFormType", SqlDbType.Int).Value = vdrNotifications.lngFormType;
				}
				if (vdrNotifications.IsNull("lngSequenceNumber"))
				{
					rcmd.Parameters.Add("@lngSequenceNumber", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSequenceNumber", SqlDbType.Int).Value = vdrNotifications.lngSequenceNumber;
				}
				if (vdrNotifications.IsNull("strHeaderText"))
				{
					rcmd.Parameters.Add("@strHeaderText", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strHeaderText", SqlDbType.NVarChar).Value = vdrNotifications.strHeaderText;
				}
				if (vdrNotifications.IsNull("strEmployerRef"))
				{
					rcmd.Parameters.Add("@strEmployerRef", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEmployerRef", SqlDbType.NVarChar).Value = vdrNotifications.strEmployerRef;
				}
				if (vdrNotifications.IsNull("strName1"))
				{
					rcmd.Parameters.Add("@strName1", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strName1", SqlDbType.NVarChar).Value = vdrNotifications.strName1;
				}
				if (vdrNotifications.IsNull("strName2"))
				{
					rcmd.Parameters.Add("@strName2", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strName2", SqlDbType.NVarChar).Value = vdrNotifications.strName2;
				}
				if (vdrNotifications.IsNull("XMLFile"))
				{
					// For a null column the Xml parameter gets an empty string, the same rule as
					// the NVarChar columns, rather than DBNull.
					rcmd.Parameters.Add("@XMLFile", SqlDbType.Xml).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@XMLFile", SqlDbType.Xml).Value = vdrNotifications.XMLFile;
				}
				if (vdrNotifications.IsNull("strAORef"))
				{
					rcmd.Parameters.Add("@strAORef", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAORef", SqlDbType.NVarChar).Value = vdrNotifications.strAORef;
				}
				if (vdrNotifications.IsNull("strNotificationText"))
				{
					rcmd.Parameters.Add("@strNotificationText", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strNotificationText", SqlDbType.NVarChar).Value = vdrNotifications.strNotificationText;
				}
				if (vdrNotifications.IsNull("strLiabilityType1"))
				{
					rcmd.Parameters.Add("@strLiabilityType1", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strLiabilityType1", SqlDbType.NVarChar).Value = vdrNotifications.strLiabilityType1;
				}
				if (vdrNotifications.IsNull("strLiabilityType2"))
				{
					rcmd.Parameters.Add("@strLiabilityType2", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strLiabilityType2", SqlDbType.NVarChar).Value = vdrNotifications.strLiabilityType2;
				}
				if (vdrNotifications.IsNull("strLiabilityType3"))
				{
					rcmd.Parameters.Add("@strLiabilityType3", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strLiabilityType3", SqlDbType.NVarChar).Value = vdrNotifications.strLiabilityType3;
				}
				if (vdrNotifications.IsNull("datDateDue"))
				{
					rcmd.Parameters.Add("@datDateDue", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@datDateDue", SqlDbType.DateTime).Value = vdrNotifications.datDateDue;
				}
				if (vdrNotifications.IsNull("strFirstTaxYear"))
				{
					rcmd.Parameters.Add("@strFirstTaxYear", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strFirstTaxYear", SqlDbType.NVarChar).Value = vdrNotifications.strFirstTaxYear;
				}
				if (vdrNotifications.IsNull("strSecondTaxYear"))
				{
					rcmd.Parameters.Add("@strSecondTaxYear", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSecondTaxYear", SqlDbType.NVarChar).Value = vdrNotifications.strSecondTaxYear;
				}
				if (vdrNotifications.IsNull("strBusinessName1"))
				{
					rcmd.Parameters.Add("@strBusinessName1", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBusinessName1", SqlDbType.NVarChar).Value = vdrNotifications.strBusinessName1;
				}
				if (vdrNotifications.IsNull("strBusinessName2"))
				{
					rcmd.Parameters.Add("@strBusinessName2", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBusinessName2", SqlDbType.NVarChar).Value = vdrNotifications.strBusinessName2;
				}
				// SqlDbType.Float maps to a .NET double, which is why a null amount is sent as the
				// 0d literal.
				if (vdrNotifications.IsNull("dblIncentiveAmount"))
				{
					rcmd.Parameters.Add("@dblIncentiveAmount", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblIncentiveAmount", SqlDbType.Float).Value = vdrNotifications.dblIncentiveAmount;
				}
				if (vdrNotifications.IsNull("strIncentiveAmountCurrency"))
				{
					rcmd.Parameters.Add("@strIncentiveAmountCurrency", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strIncentiveAmountCurrency", SqlDbType.NVarChar).Value = vdrNotifications.strIncentiveAmountCurrency;
				}
				// A null flag is sent as false, so the procedure sees it the same as an explicit
				// false.
				if (vdrNotifications.IsNull("blnProcessed"))
				{
					rcmd.Parameters.Add("@blnProcessed", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnProcessed", SqlDbType.Bit).Value = vdrNotifications.blnProcessed;
				}
				// This line is only reached when every Add succeeded, so blnRtn is always true
				// here.
				return blnRtn;
			}
			catch (SqlException app)
			{
				blnRtn = false;
				throw app;
			}
			catch (Exception app)
			{
				blnRtn = false;
				throw app;
			}
		}
	}
}
