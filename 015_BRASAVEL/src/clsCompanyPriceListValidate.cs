/*
 * Gives company price list rows a validation entry point: ValidateCompanyPriceList returns true
 * whatever row it receives, null included, and adds nothing to the message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCompanyPriceListValidate
    {
        public bool ValidateCompanyPriceList(dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  

            try
            {
                // No step sets the flag to false, so every call ends here with true.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
