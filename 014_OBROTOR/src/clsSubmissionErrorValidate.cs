/*
 * Validation step for a submission error row: with no checks inside its try block, the method
 * returns true and leaves rlsBLLMessage unchanged, while any exception would pass on to the
 * caller.
 */
using QUAVOLIX.Datasets.Standard;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsSubmissionErrorValidate
    {
        public bool ValidateSubmissionError(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, ref List<clsBLLMessage> rlsBLLMessage)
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
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
