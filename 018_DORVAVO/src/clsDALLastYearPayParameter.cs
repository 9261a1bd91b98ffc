/*
 * Appends to a caller's SqlCommand one named parameter for each column of a last-year pay row,
 * ready for an insert or update stored procedure that the caller has set up and will execute.
 * @lngPK is added first, and only for updates. Each column is checked with IsNull before its typed
 * property is read. Nulls become fixed defaults: 0 for Int, 0d for Float, false for Bit, an empty
 * string for NVarChar and clsDefaultColumnValues.dtm_DEFAULT_VALUE for DateTime. The procedure
 * therefore never receives NULL and cannot tell a missing value from its default.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	#region Class Description
       //
       //	TableName: tblLastYearPay
	#endregion
	
	class clsDALLastYearPayParameter
	{
		#region Methods

		#region SetParameter
		/// <summary>
		/// This method is used to set the parameter of the tblLastYearPay table
		/// </summary>
		/// <param name="rcmd">A reference to a SqlCommand object</param>
		/// <param name="vdrLastYearPay">The row that 
		///  holds the tblLastYearPay column values</param>
		public bool SetParameter(
			ref SqlCommand rcmd,
			dstLastYearPay.tblLastYearPayRow vdrLastYearPay, 
			clsEnum.enmSQLOperation venmSQLOperation)
		{
			#region Initializations
			bool pblnResult = true;
			#endregion
			#region Execution Code
			try
			{
				// The key is read from lngPKLastYearPay only for Update; inserts omit it.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value =	vdrLastYearPay.lngPKLastYearPay;
				}
			
			
				// IsNull takes the column name as a string, which must match a column of the row's
				// table or DataRow throws ArgumentException. Checking first also avoids the
				// exception a typed-row property throws on DBNull.
				if  ( vdrLastYearPay.IsNull("lngFKEmployee"))
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrLastYearPay.lngFKEmployee;
				}
				
				if  ( vdrLastYearPay.IsNull("lngFKLUPayFrequency"))
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrLastYearPay.lngFKLUPayFrequency;
				}
				
				if  ( vdrLastYearPay.IsNull("lngTaxWM"))
				{
					rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vdrLastYearPay.lngTaxWM;
				}
				
				// The three date columns share one default instead of NULL. Any value sent as
				// SqlDbType.DateTime, default or real, must fall within SQL Server's datetime
				// range (years 1753 to 9999) or execution fails.
				if  ( vdrLastYearPay.IsNull("dtmPayDate"))
				{
					rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrLastYearPay.dtmPayDate;
				}
				
				// Float maps to .NET double, so defaults are written as 0d. The same pattern holds
				// for every Float column below.
				if  ( vdrLastYearPay.IsNull("dblGrossPay"))
				{
					rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = vdrLastYearPay.dblGrossPay;
				}
				
				if  ( vdrLastYearPay.IsNull("dtmStartPIWDate"))
				{
					rcmd.Parameters.Add("@dtmStartPIWDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmStartPIWDate", SqlDbType.DateTime).Value = vdrLastYearPay.dtmStartPIWDate;
				}
				
				if  ( vdrLastYearPay.IsNull("dtmEndPIWDate"))
				{
					rcmd.Parameters.Add("@dtmEndPIWDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmEndPIWDate", SqlDbType.DateTime).Value = vdrLastYearPay.dtmEndPIWDate;
				}
				
				if  ( vdrLastYearPay.IsNull("dblTotalNumberOfWeeks"))
				{
					rcmd.Parameters.Add("@dblTotalNumberOfWeeks", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblTotalNumberOfWeeks", SqlDbType.Float).Value = vdrLastYearPay.dblTotalNumberOfWeeks;
				}
				
				if  ( vdrLastYearPay.IsNull("lngWaitingDays"))
				{
					rcmd.Parameters.Add("@lngWaitingDays", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWaitingDays", SqlDbType.Int).Value = vdrLastYearPay.lngWaitingDays;
				}
				
				if  ( vdrLastYearPay.IsNull("dblAverageHours"))
				{
					rcmd.Parameters.Add("@dblAverageHours", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAverageHours", SqlDbType.Float).Value = vdrLastYearPay.dblAverageHours;
				}
				
				// A null flag is sent as false, the same as an explicit false.
				if  ( vdrLastYearPay.IsNull("blnSSPNotDue"))
				{
					rcmd.Parameters.Add("@blnSSPNotDue", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSSPNotDue", SqlDbType.Bit).Value = vdrLastYearPay.blnSSPNotDue;
				}
				
				// A null reason becomes an empty string, so a blank reason and a missing one are
				// sent alike.
				if  ( vdrLastYearPay.IsNull("strSSPNotDueReason"))
				{
					rcmd.Parameters.Add("@strSSPNotDueReason", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSSPNotDueReason", SqlDbType.NVarChar).Value = vdrLastYearPay.strSSPNotDueReason;
				}
				
				if  ( vdrLastYearPay.IsNull("dblAverageWeeklyEarnings"))
				{
					rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = vdrLastYearPay.dblAverageWeeklyEarnings;
				}
				
				// These eight opt-out amounts and the qualifying earnings below all follow one
				// rule: null is sent as 0d.
				if  ( vdrLastYearPay.IsNull("dblOptOutEeContributions"))
				{
					rcmd.Parameters.Add("@dblOptOutEeContributions", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutEeContributions", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutEeContributions;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutErContribs"))
				{
					rcmd.Parameters.Add("@dblOptOutErContribs", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutErContribs", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutErContribs;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutAVCContributions"))
				{
					rcmd.Parameters.Add("@dblOptOutAVCContributions", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutAVCContributions", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutAVCContributions;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutGovContributions"))
				{
					rcmd.Parameters.Add("@dblOptOutGovContributions", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutGovContributions", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutGovContributions;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutEeSalSac"))
				{
					rcmd.Parameters.Add("@dblOptOutEeSalSac", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutEeSalSac", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutEeSalSac;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutSalSacAVC"))
				{
					rcmd.Parameters.Add("@dblOptOutSalSacAVC", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutSalSacAVC", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutSalSacAVC;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutErNICSaving"))
				{
					rcmd.Parameters.Add("@dblOptOutErNICSaving", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutErNICSaving", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutErNICSaving;
				}
				
				if  ( vdrLastYearPay.IsNull("dblOptOutErNICReinvestment"))
				{
					rcmd.Parameters.Add("@dblOptOutErNICReinvestment", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblOptOutErNICReinvestment", SqlDbType.Float).Value = vdrLastYearPay.dblOptOutErNICReinvestment;
				}
				
				if  ( vdrLastYearPay.IsNull("dblQualifyingEarnings"))
				{
					rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = vdrLastYearPay.dblQualifyingEarnings;
				}
				
				// The last-year company and employee keys follow lngFKEmployee above: a null is
				// sent as 0, not NULL.
				if  ( vdrLastYearPay.IsNull("lngLastYearsFKCompany"))
				{
					rcmd.Parameters.Add("@lngLastYearsFKCompany", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLastYearsFKCompany", SqlDbType.Int).Value = vdrLastYearPay.lngLastYearsFKCompany;
				}
				
				if  ( vdrLastYearPay.IsNull("lngLastYearsFKEmployee"))
				{
					rcmd.Parameters.Add("@lngLastYearsFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLastYearsFKEmployee", SqlDbType.Int).Value = vdrLastYearPay.lngLastYearsFKEmployee;
				}
				
				// Sent as a plain Int. A null becomes 0, like every other integer column here.
				if  ( vdrLastYearPay.IsNull("lngenmStatutoryAbsenceInFinalPeriod"))
				{
					rcmd.Parameters.Add("@lngenmStatutoryAbsenceInFinalPeriod", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmStatutoryAbsenceInFinalPeriod", SqlDbType.Int).Value = vdrLastYearPay.lngenmStatutoryAbsenceInFinalPeriod;
				}
				
			}
			
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			// Always true when reached. Failures come back as rethrown exceptions, so the bool
			// adds no information beyond success.
			return pblnResult;
			#endregion
		}
		#endregion

		#endregion
	}
}
