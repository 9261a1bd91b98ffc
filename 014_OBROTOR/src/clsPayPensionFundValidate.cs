/*
 * Reports whether a pay pension fund row passes validation, taking the caller's message list by
 * ref. The try block performs no checks, so the method returns true. Any exception caught there is
 * rethrown after the flag is cleared.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using DraleRix.Messages;

namespace OBROTOR
{
    #region Class clsPayPensionFundValidate
    public class clsPayPensionFundValidate
    {
        public Boolean ValidatePayPensionFund(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnValidatedOk = true;
            try
            {            }
            catch (SqlException sqlExcp)
            {
                blnValidatedOk = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnValidatedOk = false;
                throw excp;
            }

            return blnValidatedOk;
        }
    }
    #endregion
}
