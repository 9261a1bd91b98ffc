using System;
using System.Collections.Generic;
using OBROTOR;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsPayASPPValidate
    {
        /// <summary>
        /// With an empty try block, this always returns true, so every row passes validation.
        /// </summary>
        public bool ValidatePayASPP(dstPayASPP.tblPayASPPRow vdrPayASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException e)
            {

                blnReturn = false;
                throw (e);
            }
            catch (Exception e)
            {

                blnReturn = false;
                throw (e);
            }
            return (blnReturn);
        }
    }
}
