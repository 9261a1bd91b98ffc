using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPaymentMethodTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace OBROTOR
{
    //The class to verify valid business critieria within the business logic layer
    public class clsPaymentMethodValidate
    {
        public bool ValidatePaymentMethod(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
                                          ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            
            try
            {
                // Fails as soon as rlsBLLMessage already holds a message, even one added by an
                // earlier check. Callers need to clear the list first if older messages should not
                // block this row.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }
                
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            
            // An empty list gives true, because nothing else in the row is checked here.
            return blnRtn;
        }
    }
}
