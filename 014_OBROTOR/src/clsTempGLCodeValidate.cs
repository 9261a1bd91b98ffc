/*
 * Validation hook for temp GL code rows. The try block holds no checks, so ValidateTempGLCode
 * returns true for every row, adds nothing to rlsBLLMessage, and any caller that tests its result
 * sees success.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
namespace BRASAVEL
{
    public class clsTempGLCodeValidate
    {
        public bool ValidateTempGLCode(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            try
            {
    
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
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
