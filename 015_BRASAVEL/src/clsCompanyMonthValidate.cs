/*
 * Validates a company-month row in the same shape as the bureau validator, a row plus a message
 * list by reference, but with an empty try block the method returns true for every row.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsCompanyMonthValidate
    {
        public bool ValidateCompanyMonth(DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnPassedValidation = true;

            try
            {

            }
            catch (SqlException sqlExcept)
            {
                blnPassedValidation = false;
                throw (sqlExcept);
            }
            catch (Exception exception)
            {
                blnPassedValidation = false;
                throw (exception);
            }

            return blnPassedValidation;
        }
    }
}
