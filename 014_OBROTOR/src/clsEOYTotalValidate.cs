/*
 * Validation step for a tblEOYTotalRow: ValidateEOYTotal performs no checks inside its try block,
 * so it returns true for any row and adds nothing to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsEOYTotalValidate
    {

        public bool ValidateEOYTotal(DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;

            try
            {

            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }
    }
}
