/*
 * Returns true for any LUBACSFileFormat row, because nothing runs inside the try block;
 * rlsBLLMessage is passed by ref but is left exactly as the caller sent it.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Common;


namespace OBROTOR
{
	public class clsLUBACSFileFormatValidate
	{

		public bool ValidateLUBACSFileFormat(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref List<clsBLLMessage> rlsBLLMessage)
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
