using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
	/// <summary>
	/// With an empty try block, this always returns true and adds no messages to rlsBLLMessage,
	/// whatever the row holds.
	/// </summary>
	public class clsPayAdditionDeductionValidate
	{
		//This procedure will check if the object we are about to save is valid and if so then it will return true
		// and if not it will populate the rlsBLLMessage collection with messages describing what is wrong
		public Boolean ValidatePayAdditionDeduction(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
		{
			Boolean blnResult = true;
			try
			{


			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}
	}
}
