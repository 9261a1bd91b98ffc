/*
 * Checks an account row before it is saved and returns the result, with any problems going to
 * rlsBLLMessage. The try block holds no statements, so as written it returns true for every row
 * and adds no message.
 */
using System;
using System.Collections.Generic;

namespace OBROTOR
{
    public class clsAccountDBValidate
    {
        public bool ValidateAccountDB(
            QUAVOLIX.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB,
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
        }//End of ValidateAccountDB
    }//End of class clsAccountDBValidate
}//End of Namespace
