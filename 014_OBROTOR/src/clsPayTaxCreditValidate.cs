/*
 * Holds the check for pay tax credit rows. As written, it accepts any row: it returns true, adds
 * nothing to rlsBLLMessage, and its catch blocks only rethrow.
 */
using System;
using System.Collections.Generic;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPayTaxCreditValidate
    {
        public bool ValidatePayTaxCredit(DORVAVO.Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }
    }

}
