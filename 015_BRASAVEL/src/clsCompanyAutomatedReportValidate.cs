using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateCompanyAutomatedReport class is created to validate all datarows from the table tblCompanyAutomatedReport.
/// </summary>
	public class clsCompanyAutomatedReportValidate
	{
        /// <summary>
        /// No checks are made on the row, so the result is always true and the message list is left
        /// as it was.
        /// </summary>
        public bool ValidateCompanyAutomatedReport(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnSuccess = true;

			try
			{

			}

				catch (SqlException Ex)
				{
					// pass the exception up the call stack
					blnSuccess = false;
					throw Ex;
				}

				catch (Exception Ex)
				{
					// pass the exception up the call stack
					blnSuccess = false;
					throw Ex;
				}

			return blnSuccess;
		}
    } // end of class clsCompanyAutomatedReportValidate
} // end of namespace BRASAVEL
