/*
 * Copies a typed report row into the parameters of a SqlCommand so that a data-access class can
 * insert or update that row through a stored procedure. SetParameter adds @lngPK only for an
 * update. It then adds one parameter for each of the thirteen data columns, using the row's value,
 * or a fixed default of 0, an empty string or false when the column is null. It holds no state,
 * and each call appends to whatever parameters the command already has.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// This is te parameter class for the DAL Report
	/// </summary>
	internal class clsDALReportParameter
	{
		/// <summary>
		/// Returns true or throws: both catch blocks rethrow, so false never reaches the caller.
		/// The column names passed to IsNull must match tblReport's columns, or DataRow.IsNull
		/// throws ArgumentException.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstReport.tblReportRow vdrReport, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnSuccess = true;

			try 
			{
				// Only the Update operation gets a key parameter; Insert and any other value skip
				// it. For an update, lngPKReport must hold a value, since the typed property
				// throws when the column is null.
				if(venmSQLOperation == clsEnum.enmSQLOperation.Update) 
				{
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrReport.lngPKReport;	
				}
				if(!vdrReport.IsNull("lngReportNumber"))
				{
					rcmd.Parameters.Add("@lngReportNumber", System.Data.SqlDbType.Int).Value = vdrReport.lngReportNumber;
				}
				else
				{
					// A null number is sent as 0, not DBNull, so the procedure cannot tell a
					// missing report number from a real 0.
					rcmd.Parameters.Add("@lngReportNumber", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("strReportName"))
				{
					rcmd.Parameters.Add("@strReportName", System.Data.SqlDbType.NVarChar).Value = vdrReport.strReportName;
				}
				else
				{
					// Null text becomes an empty string; no size is given, so SqlClient sizes the
					// NVarChar parameter from the value.
					rcmd.Parameters.Add("@strReportName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				if(!vdrReport.IsNull("blnUserDefinableOffsets"))
				{
					rcmd.Parameters.Add("@blnUserDefinableOffsets", System.Data.SqlDbType.Bit).Value = vdrReport.blnUserDefinableOffsets;
				}
				else
				{
					// Null flags are sent as false.
					rcmd.Parameters.Add("@blnUserDefinableOffsets", System.Data.SqlDbType.Bit).Value = false;
				}
				if(!vdrReport.IsNull("blnPayslipReport"))
				{
					rcmd.Parameters.Add("@blnPayslipReport", System.Data.SqlDbType.Bit).Value = vdrReport.blnPayslipReport;
				}
				else
				{
					rcmd.Parameters.Add("@blnPayslipReport", System.Data.SqlDbType.Bit).Value = false;
				}
				if(!vdrReport.IsNull("strPrinterName"))
				{
					rcmd.Parameters.Add("@strPrinterName", System.Data.SqlDbType.NVarChar).Value = vdrReport.strPrinterName;
				}
				else
				{
					rcmd.Parameters.Add("@strPrinterName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				if(!vdrReport.IsNull("lngPaperSize"))
				{
					rcmd.Parameters.Add("@lngPaperSize", System.Data.SqlDbType.Int).Value = vdrReport.lngPaperSize;
				}
				else
				{
					rcmd.Parameters.Add("@lngPaperSize", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("lngPaperBin"))
				{
					rcmd.Parameters.Add("@lngPaperBin", System.Data.SqlDbType.Int).Value = vdrReport.lngPaperBin;
				}
				else
				{
					rcmd.Parameters.Add("@lngPaperBin", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("lngDuplex"))
				{
					rcmd.Parameters.Add("@lngDuplex", System.Data.SqlDbType.Int).Value = vdrReport.lngDuplex;
				}
				else
				{
					rcmd.Parameters.Add("@lngDuplex", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("lngFKReportMessage"))
				{
					rcmd.Parameters.Add("@lngFKReportMessage", System.Data.SqlDbType.Int).Value = vdrReport.lngFKReportMessage;
				}
				else
				{
					// A missing message link also goes as 0: a row with lngFKReportMessage null
					// sends @lngFKReportMessage = 0.
					rcmd.Parameters.Add("@lngFKReportMessage", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("lngEnumReportEngine"))
				{
					rcmd.Parameters.Add("@lngEnumReportEngine", System.Data.SqlDbType.Int).Value = vdrReport.lngEnumReportEngine;
				}
				else
				{
					rcmd.Parameters.Add("@lngEnumReportEngine", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("lngEnumReportType"))
				{
					rcmd.Parameters.Add("@lngEnumReportType", System.Data.SqlDbType.Int).Value = vdrReport.lngEnumReportType;
				}
				else
				{
					rcmd.Parameters.Add("@lngEnumReportType", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrReport.IsNull("blnAutomatedReport"))
				{
					rcmd.Parameters.Add("@blnAutomatedReport", System.Data.SqlDbType.Bit).Value = vdrReport.blnAutomatedReport;
				}
				else
				{
					rcmd.Parameters.Add("@blnAutomatedReport", System.Data.SqlDbType.Bit).Value = false;
				}
				if(!vdrReport.IsNull("lngenmReportCategory"))
				{
					rcmd.Parameters.Add("@lngenmReportCategory", System.Data.SqlDbType.Int).Value = vdrReport.lngenmReportCategory;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmReportCategory", System.Data.SqlDbType.Int).Value = (int)0;
				}
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch(Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
	}
}
