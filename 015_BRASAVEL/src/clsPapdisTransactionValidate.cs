using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidatePapdisTransaction class is created to validate all datarows from the table tblPapdisTransaction.
/// </summary>
	public class clsPapdisTransactionValidate
	{
        /// <summary>
        /// The row is not checked; this returns true and leaves rlsBLLMessage untouched.
        /// </summary>
        public bool ValidatePapdisTransaction(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsPapdisTransactionValidate
} // end of namespace BRASAVEL
