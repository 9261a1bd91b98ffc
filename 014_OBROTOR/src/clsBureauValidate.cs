/*
 * Exposes a bureau check that takes a bureau row and a message list by reference and reports its
 * outcome as a bool. SQL and other exceptions are caught and rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
	public class clsBureauValidate
	{
		public bool ValidateBureau(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccessful = true;

            try
            {
            }
            catch (SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
		}
	}
}
