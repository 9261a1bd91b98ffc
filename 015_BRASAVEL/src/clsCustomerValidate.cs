/*
 * Gives customer rows a validation entry point: ValidateCustomer returns true for any row,
 * including null, without touching the ref message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCustomerValidate
    {
        public bool ValidateCustomer(dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true; 

            try
            {
                // The flag keeps its initial true, so this is the only outcome.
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
