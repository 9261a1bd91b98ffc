/*
 * Gives addition/deduction rows a validation entry point: ValidateAdditionDeduction returns true
 * for any row, null included, and leaves the caller's message list as it was passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsAdditionDeductionValidate
    {
        public bool ValidateAdditionDeduction(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  

            try
            {
                // Nothing sets the flag to false, so this return is always true.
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
