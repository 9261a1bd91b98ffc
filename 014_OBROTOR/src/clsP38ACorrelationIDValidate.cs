/*
 * Validates one tblP38ACorrelationID row. rlsBLLMessage is passed by reference, so messages added
 * here reach the caller, and a true result lets the row go on to be saved.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsP38ACorrelationIDValidate
    {
        //VALIDATION CODE FOR TABLE tblP38ACorrelationID
        public bool ValidateP38ACorrelationID(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {


            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // Both catch branches rethrow, so the false they set never comes back. The caller gets
            // true or an exception.
            return blnSuccess;
        }
    }
}
