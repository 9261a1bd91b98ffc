/*
 * Exposes a boolean validation method for user rows, with messages passed by ref. It returns true
 * without reading the row or changing rlsBLLMessage, so any write gated on it always proceeds.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsUserValidate
    {
        public bool ValidateUser(dstUser.tblUserRow vdrUser, ref List<clsBLLMessage> rlsBLLMessage)
        { 
            bool blnSuccess = true;

            try
            {
                
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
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
