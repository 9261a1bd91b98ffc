/*
 * Validator for pay holiday rows in the BRASAVEL namespace, built on the DORVAVO datasets. Its try
 * block is empty, so ValidatePayHoliday accepts every row, returns true and adds no messages.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPayHolidayValidate
    {
        public bool ValidatePayHoliday(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
