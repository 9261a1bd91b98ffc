using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
/// <summary>
/// ValidateAutoEnrolHistory class is created to validate all datarows from the table tblAutoEnrolHistory.
/// </summary>
	public class clsAutoEnrolHistoryValidate
	{
        /// <summary>
        /// The try block is empty, so every row passes with true and no message is added.
        /// </summary>
        public bool ValidateAutoEnrolHistory(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsAutoEnrolHistoryValidate
} // end of namespace BRASAVEL
