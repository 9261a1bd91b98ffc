using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateReportMessageLink class is created to validate all datarows from the table tblReportMessageLink.
/// </summary>
	public class clsReportMessageLinkValidate
	{
        /// <summary>
        /// The try block is empty, so the result is always true and no message is added; the row is
        /// accepted as it stands.
        /// </summary>
        public bool ValidateReportMessageLink(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsReportMessageLinkValidate
} // end of namespace BRASAVEL
