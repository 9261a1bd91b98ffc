/*
 * Fills a caller's SqlCommand with typed parameters from one company automated report row.
 * SetParameter adds the key only for an Update, then one parameter per data column, turning
 * database nulls into 0 or false so none of these column parameters carries DBNull. Parameters are
 * appended to the command passed by ref, so calling it twice on one command adds every name again.
 */
using System.Data.SqlClient;
using System.Data;
namespace DORVAVO
{
	internal class clsDALCompanyAutomatedReportParameter
	{
		public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstCompanyAutomatedReport.tblCompanyAutomatedReportRow
		                         vdrCompanyAutomatedReport, clsEnum.enmSQLOperation venmSQLOperation)
		{
			/****************************************************************
			*   Create for CompanyAutomatedReportID                         *
			*****************************************************************/
			bool blnRetVal = true;
			try
			{
				//Primary Key
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport;
				}
				
				
				// IsNull is checked by column name first because reading a null column through the
				// typed property throws; e.g. a row with no company sends @lngFKCompany = 0.
				if (vdrCompanyAutomatedReport.IsNull("lngFKCompany"))
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngFKCompany;
				}
				if (vdrCompanyAutomatedReport.IsNull("lngReportNumber"))
				{
					rcmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngReportNumber;
				}
				if (vdrCompanyAutomatedReport.IsNull("lngEnumAction"))
				{
					rcmd.Parameters.Add("@lngEnumAction", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngEnumAction", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngEnumAction;
				}
				// Bit columns fall back to false the same way, so a null flag is stored as false.
				if (vdrCompanyAutomatedReport.IsNull("blnCheckingReport"))
				{
					rcmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = vdrCompanyAutomatedReport.blnCheckingReport;
				}
				if (vdrCompanyAutomatedReport.IsNull("blnFinalReport"))
				{
					rcmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = vdrCompanyAutomatedReport.blnFinalReport;
				}
				if (vdrCompanyAutomatedReport.IsNull("lngFKLUPayFrequency"))
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngFKLUPayFrequency;
				}
				if (vdrCompanyAutomatedReport.IsNull("lngenmRecipient"))
				{
					rcmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = vdrCompanyAutomatedReport.lngenmRecipient;
				}
			}
			catch (SqlException sqlException)
			{
				// Every failure is rethrown, so true is returned only when all parameters were
				// added.
				blnRetVal = false;
				throw sqlException;
			}
			catch (System.Exception exception)
			{
				blnRetVal = false;
				throw exception;
			}
			finally
			{}
			return blnRetVal;
		}
	}
}
