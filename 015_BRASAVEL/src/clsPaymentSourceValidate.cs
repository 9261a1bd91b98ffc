/*
 * Validates a payment source row for the business layer. The method returns true for any row, and
 * rlsBLLMessage comes back as it was passed.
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
    public class clsPaymentSourceValidate
    {
        public bool ValidatePaymentSource(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // Exceptions are rethrown to the caller, so blnReturn never reaches the caller as
                // false from these branches.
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
