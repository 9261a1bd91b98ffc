/*
 * Decides whether an employee holiday row may proceed by looking only at messages already in the
 * shared list. The row's own fields are not read.
 */
using System;
using System.Data.SqlClient;
using System.Transactions;
using System.Collections.Generic;
using Microsoft.Win32;
using Microsoft.VisualBasic;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsEmployeeHolidayValidate
    {
        public bool ValidateEmployeeHoliday(DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsValid = true;
            try
            {
                // Any earlier message, even a warning, makes this return false. An empty list
                // returns true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnIsValid = false;
                }                
            }
            catch (SqlException exdSQL)
            {
                blnIsValid = false;
                throw exdSQL;
            }
            catch (Exception exdEx)
            {
                blnIsValid = false;
                throw exdEx;
            }
            return blnIsValid;
        }
    }
}
