using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateEYUNI class is created to validate all datarows from the table tblEYUNI.
/// </summary>
	public class clsEYUNIValidate
	{
        /// <summary>
        /// Returns false when rlsBLLMessage already holds any message, even one from another
        /// validator; the row itself is never read.
        /// </summary>
        public bool ValidateEYUNI(dstEYUNI.tblEYUNIRow vdrEYUNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
			bool blnSuccess = true;

			try
			{
				if (rlsBLLMessage.Count > 0)
				{
                    blnSuccess = false;
				}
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
    } // end of class clsEYUNIValidate
} // end of namespace BRASAVEL
