/*
 * Checks an account row, though ValidateAccount as written returns true and adds nothing to
 * rlsBLLMessage. Its catch clauses rethrow any exception instead of returning false.
 */
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsAccountValidate
    {
        public bool ValidateAccount(dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var varRetVal = true;

            try
            {

            }

            catch (SqlException ex)
            {
                varRetVal = false;
                throw ex;
            }

            catch (Exception ex)
            {
                varRetVal = false;
                throw ex;
            }

            return varRetVal;
        }
    }
}
