/*
 * Validation step for a credential row in the business layer: it returns true and leaves
 * rlsBLLMessage as passed in, while any exception raised inside is rethrown to the caller instead
 * of becoming false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCredentialValidate
    {
        public bool ValidateCredential(dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidationPassed = true;

            try
            {
            }
            catch (SqlException ex)
            {
                blnValidationPassed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnValidationPassed = false;
                throw ex;
            }

            return blnValidationPassed;
        }
    }
}
