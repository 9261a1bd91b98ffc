/*
 * Checks an activity detail row before it is saved and returns the result, with problems going to
 * rlsBLLError. The try block holds no statements, so as written every row passes and the list is
 * left exactly as the caller passed it.
 */
using System;
using System.Collections.Generic;

namespace OBROTOR
{
    public class clsActivityDetailValidate
    {
        public bool ValidateActivityDetail(
            QUAVOLIX.Datasets.Standard.dstActivityDetail.tblActivityDetailRow vdrActivityDetail,
            ref List<clsBLLMessage> rlsBLLError)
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
        }//End of ValidateActivityDetail
    }//End of class clsActivityDetailValidate
}//End of Namespace
