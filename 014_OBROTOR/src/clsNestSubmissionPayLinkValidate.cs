 /*
  * Checks one tblNestSubmissionPayLink row before it is saved. In the pattern the business classes
  * here use, a false result stops an insert or update before any database call.
  */
 using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsNestSubmissionPayLinkValidate
    {
        //VALIDATION CODE FOR TABLE tblNestSubmissionPayLink
        public bool ValidateNestSubmissionPayLink(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink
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

            // Reached only when nothing was thrown, because both catch branches rethrow. The
            // caller therefore gets true here or an exception.
            return blnSuccess;
        }
    }
}
