/*
 * Checks an employee shared PL row before saving and returns the result, with any problems going
 * to rlsBLLMessage. The try block is empty, so as written every row passes and no message is
 * added.
 */
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsEmployeeSharedPLValidate
    {
        public bool ValidateEmployeeSharedPL(
            DORVAVO.Datasets.Standard.dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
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
        }//End of ValidateEmployeeSharedPL
    }//End of class clsEmployeeSharedPLValidate
}//End of Namespace
