/*
 * Checks a payroll status lookup row before it is written, with problems reported through
 * rlsBLLMessage. The try block holds no checks, so ValidateLUPayrollStatus returns true for every
 * row and leaves the message list exactly as the caller passed it.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsLUPayrollStatusValidate
    {
        /// <summary>
        /// Validate the values
        /// </summary>
        /// <param name="vdrLUPayrollStatus">Row to validate</param>
        /// <param name="rlsBLLMessage">Validation messages</param>
        /// <returns>Boolean</returns>
        public bool ValidateLUPayrollStatus(DORVAVO.Datasets.Standard.dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            try
            {
                //No validation required for LUPayrollStatus.
            }

            catch (SqlException SQLex)
            {
                blnRetValue = false;

                throw SQLex;
            }

            catch (Exception ex)
            {
                blnRetValue = false;

                throw ex;
            }

            // vdrLUPayrollStatus is never read, so a null row passes as well, and a caller that
            // gates a write on this result will always go ahead.
            return blnRetValue;
        }
    }
}
