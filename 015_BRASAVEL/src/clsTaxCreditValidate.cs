/*
 * Validates a tax credit row for the business layer. The method returns true for any row and
 * leaves rlsBLLMessage as it was passed.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsTaxCreditValidate
    {
        public bool ValidateTaxCredit(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // Exceptions propagate to the caller, so these branches never return false.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
