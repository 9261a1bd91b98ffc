/*
 * Validates a portal-account row before it is written; the try block holds no checks, so every row
 * is accepted with a true result, rlsBLLMessage is left unchanged, and the catch blocks only
 * rethrow.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPortalAccountTableAdapters;

namespace OBROTOR
{
    public class clsPortalAccountValidate
    {
        public bool ValidatePortalAccount(QUAVOLIX.Datasets.Standard.dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            try
            {
                // no validation
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
