/*
 * Gives a Boolean validation result for a payment-method lookup row, with a message list passed by
 * reference so findings can reach the caller. The flag starts as true, and caught exceptions are
 * rethrown unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsLUPaymentMethodValidate
    {

        public Boolean ValidateLUPaymentMethod(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSucces = true;

            try
            {

            }
            catch (SqlException SQLex)
            {
                blnSucces = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSucces = false;
                throw ex;
            }

            return blnSucces;

        }


    }

}
