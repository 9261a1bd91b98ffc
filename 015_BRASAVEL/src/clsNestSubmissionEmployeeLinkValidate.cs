using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateNestSubmissionEmployeeLink class is created to validate all datarows from the table tblNestSubmissionEmployeeLink.
/// </summary>
	public class clsNestSubmissionEmployeeLinkValidate
	{
        /// <summary>
        /// Nothing in the row is examined, so the method always returns true and adds no message to
        /// the caller's list.
        /// </summary>
        public bool ValidateNestSubmissionEmployeeLink(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsNestSubmissionEmployeeLinkValidate
} // end of namespace BRASAVEL
