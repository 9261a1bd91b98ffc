/*
 * Always returns true for a PaymentSource row: the try block is empty, so no exception is possible
 * and rlsBLLMessage comes back exactly as the caller passed it.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Common;


namespace OBROTOR
{
	public class clsPaymentSourceValidate
	{

		public bool ValidatePaymentSource(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref List<clsBLLMessage> rlsBLLMessage)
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
