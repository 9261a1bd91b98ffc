/*
 * Returns a pass-or-fail result for one report department, division and location row, taking a
 * message list by reference alongside it.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO;


namespace BRASAVEL
{
	public class clsReportDeptDivLocValidate
	{
		#region Validate Functions

		public bool ValidateReportDeptDivLoc(DORVAVO.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Set to true up front; the try block holds no checks, so the row always passes and no
			// messages are added.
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
