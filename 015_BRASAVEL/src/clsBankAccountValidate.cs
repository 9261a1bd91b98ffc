/*
 * Exposes ValidateBankAccount, taking a bank account row and a caller-owned message list by
 * reference; its try block holds no statements, so it returns true for any row and leaves the list
 * as passed.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Lists.Table;
using DORVAVO;

using static DORVAVO.Datasets.Standard.dstBankAccount;


using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsBankAccountValidate
    {
        public bool ValidateBankAccount(tblBankAccountRow vdrBankAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
