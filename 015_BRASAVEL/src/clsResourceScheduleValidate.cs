using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
/// <summary>
/// ValidateResourceSchedule class is created to validate all datarows from the table tblResourceSchedule.
/// </summary>
	public class clsResourceScheduleValidate
	{
        /// <summary>
        /// No checks are made on the row, so this always returns true unless an exception is
        /// thrown, and rlsBLLMessage is left unchanged.
        /// </summary>
        public bool ValidateResourceSchedule(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage)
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
    } // end of class clsResourceScheduleValidate
} // end of namespace BRASAVEL
