/*
 * Gives a Boolean validation result for a bank lookup row, with a message list passed by reference
 * so findings can reach the caller. The flag starts as true, and any caught exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsLUBankValidate
    {

        public Boolean ValidateLUBank(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSucces = true;

            try
            {

            }
            catch (SqlException SQLex)
            {
                blnSucces = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSucces = false;
                throw ex;
            }

            return blnSucces;

        }


    }

}
