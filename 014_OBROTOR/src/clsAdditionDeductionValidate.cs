/*
 * Validation step for an addition/deduction data row: ValidateAdditionDeduction receives the row
 * and the caller's message list by ref and reports pass or fail as a bool. No checks run, so it
 * returns true and adds no messages to the list, and any exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsAdditionDeductionValidate
    {
        public bool ValidateAdditionDeduction(QUAVOLIX.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionRow
            vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //------------------------------------------------------------------
            // Validate the contents of the additiondeduction datarow.
            //
            // Returns true if validation passes.
            //------------------------------------------------------------------

            bool blnReturn = true;

            try
            {

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
