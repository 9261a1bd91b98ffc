using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateRegistration class is created to validate all datarows from the table tblRegistration.
/// </summary>
	public class clsRegistrationValidate
	{
        /// <summary>
        /// The row is never examined; the method returns true and adds nothing to rlsBLLMessage.
        /// </summary>
        public bool ValidateRegistration(dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsRegistrationValidate
} // end of namespace BRASAVEL
