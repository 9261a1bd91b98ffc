/*
 * Checks pay sick rows before storage, but its try block contains no rules, so ValidatePaySick
 * returns true for any row and never adds to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsPaySickValidate
    {
        public bool ValidatePaySick(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
