/*
 * Returns true for every PeriodMonth row: nothing executes inside the try block, so the catches
 * are unreachable and rlsBLLMessage gains no entries.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Common;


namespace OBROTOR
{
	public class clsPeriodMonthValidate
	{

		public bool ValidatePeriodMonth(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;


			try
			{

			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}
			return blnSuccess;

		}
	}
}
