/*
 * Decides whether an employee holiday row passes by looking only at the shared message list. It
 * returns false if the list already holds any message, e.g. from an earlier check, and true if the
 * list is empty. The row itself is not read and no message is added.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsEmployeeHolidayValidate
    {
        public Boolean ValidateEmployeeHoliday(QUAVOLIX.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {


                // A null list throws here, and the exception is rethrown to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;



        }
    }
}
