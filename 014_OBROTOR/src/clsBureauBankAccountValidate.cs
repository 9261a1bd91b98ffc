/*
 * Gate for a bureau bank account row. It returns false whenever the caller's message list already
 * holds one or more entries, so earlier failures block the save, and true when the list is empty.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Data.SqlClient;
using GalneRen.Portal;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using DORVAVO;
namespace BRASAVEL
{
    public class clsBureauBankAccountValidate
    {
        public bool ValidateBureauBankAccount(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // Only the count decides the result; the row is not read. A null list raises an
                // exception that the handlers rethrow.
                if(rlsBLLMessage.Count > 0)  blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }
    }
}
