/*
 * Provides the validation step for activity rows, returning a bool and taking the message list by
 * ref. Because its try block holds no statements, it returns true for every row and adds nothing
 * to the list.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;


namespace OBROTOR
{
    public class clsActivityValidate
    {
        public bool ValidateActivity(QUAVOLIX.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {
            bool returnBool = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }
    }
}
