/*
 * Validation step for a default-company row, called with the row and a message list: its try block
 * holds no checks, so ValidateDefaultCompany returns true for any row and leaves rlsBLLMessage
 * untouched.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsDefaultCompanyValidate
    {

        public bool ValidateDefaultCompany(DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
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
