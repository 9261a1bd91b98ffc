/*
 * Treats every variant row as valid: ValidateVariant performs no checks in its try block, returns
 * true and leaves rlsBLLMessage untouched.
 */
using QUAVOLIX.Datasets.Standard;

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsVariantValidate
    {
        public bool ValidateVariant(dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage)
        {
            
            // A null row or message list causes no exception, since neither is used.
            var blnValidVariant=true;
            try
            {

            }
            catch (SqlException e)
            {
                blnValidVariant = false;
                throw e;
            }
            catch (Exception e)
            {
                blnValidVariant = false;
                throw e;
            }
            return blnValidVariant;
        }


    }
}
