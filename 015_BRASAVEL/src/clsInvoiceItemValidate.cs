using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
	/// <summary>
	/// Does no field checks of its own. It fails only when rlsBLLMessage already holds messages, so
	/// any earlier messages in the list block the save.
	/// </summary>
	public class clsInvoiceItemValidate
	{
		//This procedure will check if the object we are about to save is valid and if so then it will return true
		// and if not it will populate the rlsBLLMessage collection with messages describing what is wrong
		public Boolean ValidateInvoiceItem(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<clsBLLMessage> rlsBLLMessage)
		{
			Boolean blnResult = true;
			try
			{
				if (rlsBLLMessage.Count > 0)
				{
					blnResult = false;
				}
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
