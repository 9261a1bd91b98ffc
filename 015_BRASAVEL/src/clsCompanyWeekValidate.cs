/*
 * Validation step for a company-week row that a caller can run before a write. ValidateCompanyWeek
 * starts from true and its try block holds no checks, so it returns true for every row and adds
 * nothing to rlsBLLMessage.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCompanyWeekValidate
    {
        public bool ValidateCompanyWeek(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            try
            {
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }
    }
}
