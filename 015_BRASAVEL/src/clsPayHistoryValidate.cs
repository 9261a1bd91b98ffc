/*
 * Gives pay history rows a validation entry point: ValidatePayHistory returns true for any row,
 * including null, and adds no messages to the list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPayHistoryValidate
    {
        public bool ValidatePayHistory(dstPayHistory.tblPayHistoryRow vdrPayHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true; 

            try
            {
                // The flag is still its initial true here, so every call succeeds.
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
