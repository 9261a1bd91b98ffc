/*
 * Validates a company activity row for the business layer. As written, the method returns true for
 * any row and leaves rlsBLLMessage as it was given.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsCompanyActivityValidate
    {
        public bool ValidateCompanyActivity(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // Both catch blocks rethrow, so a caller gets the exception instead of a false
                // result.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
