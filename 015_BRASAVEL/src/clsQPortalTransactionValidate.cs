/*
 * Validation entry point for a QPortal transaction dataset row; its try block holds no checks, so
 * it returns true for every row and leaves rlsBLLMessage untouched.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using GalneRen.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;



namespace BRASAVEL
{
	public class clsQPortalTransactionValidate
	{




		public bool ValidateQPortalTransaction(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnValid = true;
			try {
			}
			catch (SqlException err) {
				blnValid = false;
				throw (err);
			}
			catch (Exception err) {
				blnValid = false;
				throw (err);
			}
			return blnValid;
		}

    }
}
