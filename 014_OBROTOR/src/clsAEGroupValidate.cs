/*
 * Validation step for an AE group row: ValidateAEGroup returns a bool verdict and takes the
 * caller's message list by ref, the same shape as the validator calls in the business classes.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsAEGroupValidate
    {
        public bool ValidateAEGroup(dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            try
            { }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

    }
}
