using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
/// <summary>
/// ValidateTeam class is created to validate all datarows from the table tblTeam.
/// </summary>
	public class clsTeamValidate
	{
        /// <summary>
        /// Returns false whenever the shared message list already holds any message, including
        /// messages added by earlier validators, so a caller must pass a fresh or empty list to
        /// judge this row alone.
        /// </summary>
        public bool ValidateTeam(dstTeam.tblTeamRow vdrTeam, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsTeamValidate
} // end of namespace BRASAVEL
