/*
 * Takes a PastelMigratedCompany row and a by-ref message list and always answers true: the try
 * block holds no statements, so neither catch is reached and no message is added.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Common;


namespace OBROTOR
{
	public class clsPastelMigratedCompanyValidate
	{

		public bool ValidatePastelMigratedCompany(dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany, ref List<clsBLLMessage> rlsBLLMessage)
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
