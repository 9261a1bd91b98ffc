/*
 * Returns a pass-or-fail result for one printer report row, taking a list of messages by reference
 * alongside the row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix;
using QUAVOLIX;


namespace OBROTOR
{
	public class clsPrinterReportValidate
	{
		#region Validate Functions

		public bool ValidatePrinterReport(QUAVOLIX.Datasets.Standard.dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Starts as true and nothing in the try block changes it, so the call returns true and
			// leaves the message list as passed.
			var ysuccess = true;

			try
			{

			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}


			return ysuccess;

		}


		#endregion
		
	}
}
