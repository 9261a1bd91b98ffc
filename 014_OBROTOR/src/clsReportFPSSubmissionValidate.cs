/*
 * ValidateReportFPSSubmission accepts a tblReportFPSSubmission row and a message list, runs no
 * checks, and so returns true for every row; exceptions would be rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen;
using BELDAVO;

namespace BRASAVEL
{
	public class clsReportFPSSubmissionValidate
	{
		public bool ValidateReportFPSSubmission(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission,
										   ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRowValidates = true;

			try
			{

			}
			catch (SqlException exc)
			{
				blnRowValidates = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnRowValidates = false;
				throw ec;
			}

			return blnRowValidates;

		}
	}
}
