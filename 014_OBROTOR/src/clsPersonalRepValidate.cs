/*
 * Provides the validation step for one personal-rep dataset row. The row arrives by value, a
 * clsBLLMessage list is shared with the caller by reference for messages, and the bool result
 * reports whether the row passed. Exceptions are caught and rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPersonalRepValidate
    {

        #region Validation methods
        public bool ValidatePersonalRep(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            { 
                }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }
        #endregion

    }
}
