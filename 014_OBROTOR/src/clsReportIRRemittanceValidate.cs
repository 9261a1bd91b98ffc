/*
 * Returns a pass-or-fail result for one report remittance row, with a list of messages passed by
 * reference beside the row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO;


namespace BRASAVEL
{
	public class clsReportIRRemittanceValidate
	{
		#region Validate Functions

		public bool ValidateReportIRRemittance(DORVAVO.Datasets.Standard.dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Begins as true and no step in the try block alters it, so the method returns true
			// without touching the message list.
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
