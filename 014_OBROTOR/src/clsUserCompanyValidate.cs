/*
 * Treats every user-company row as valid: ValidateUserCompany runs no checks inside its try block,
 * returns true and adds no messages.
 */
using QUAVOLIX.Datasets.Standard;

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsUserCompanyValidate
    {
        public bool ValidateUserCompany(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            
            // The row and the list are not read, so nulls pass through without error.
            var blnValidUserCompany=true;
            try
            {

            }
            catch (SqlException e)
            {
                blnValidUserCompany = false;
                throw e;
            }
            catch (Exception e)
            {
                blnValidUserCompany = false;
                throw e;
            }
            return blnValidUserCompany;
        }


    }
}
