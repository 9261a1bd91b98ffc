using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using OBROTOR;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using QPAYE1617;
using QPAYE1617.Datasets.Extended;
using QPAYE1617.Datasets.Standard;

namespace OBROTOR
{
	public class clsReportFPSSubmissionValidate
	{
		/// <summary>
		/// Nothing in the try block adds a check, so every row passes and rlsBLLMessage is left
		/// unchanged.
		/// </summary>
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
