/*
 * Validation step for a tax credit row: no checks sit inside its try block, so it returns true,
 * appends nothing to rlsBLLMessage, and lets any exception pass on to the caller.
 */
using QUAVOLIX.Datasets.Standard;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsTaxCreditValidate
    {
        public bool ValidateTaxCredit(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
