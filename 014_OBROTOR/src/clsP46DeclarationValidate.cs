/*
 * Answers true for any P46Declaration row, null included, because the row is never read and the
 * empty try block cannot throw; rlsBLLMessage is passed by ref but not changed.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
	public class clsP46DeclarationValidate
	{

		public bool ValidateP46Declaration(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage)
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
