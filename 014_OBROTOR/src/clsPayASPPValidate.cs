/*
 * Validation step for a pay ASPP row. The result starts as true and is returned as a boolean, the
 * caller's message list is passed by ref, and any exception, SQL ones included, is rethrown to the
 * caller.
 */
using System;
using System.Collections.Generic;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPayASPPValidate
    {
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
