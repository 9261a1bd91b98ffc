/*
 * Gives LUTitle rows a validation entry point: ValidateLUTitle returns true for any row, null
 * included, and never adds to the message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsLUTitleValidate
    {
        public bool ValidateLUTitle(dstLUTitle.tblLUTitleRow vdrLUTitle, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  

            try
            {
                // Nothing between the flag's initialisation and this return changes it.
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
