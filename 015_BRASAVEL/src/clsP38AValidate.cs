/*
 * Gives P38A rows a validation entry point: ValidateP38A returns true for any row, null included,
 * and leaves the ref message list as passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsP38AValidate
    {
        public bool ValidateP38A(dstP38A.tblP38ARow vdrP38A, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  
            try
            {
                // No check runs before this, so the result is always true.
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
