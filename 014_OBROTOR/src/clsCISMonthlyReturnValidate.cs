/*
 * Checks a CIS monthly return row before it is saved and reports whether it passed, with messages
 * going to rlsBLLMessage. The try block holds no statements, so as written every row passes and
 * the caller's list comes back unchanged.
 */
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsCISMonthlyReturnValidate
    {
        public bool ValidateCISMonthlyReturn(
            DORVAVO.Datasets.Standard.dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of ValidateCISMonthlyReturn
    }//End of class clsCISMonthlyReturnValidate
}//End of Namespace
