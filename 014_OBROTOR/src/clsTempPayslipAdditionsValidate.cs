/*
 * Validates a temp payslip additions row with the same signature as the other validators. It reads
 * nothing from the row, so it returns true for every input, null included, and leaves
 * rlsBLLMessage as passed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsTempPayslipAdditionsValidate
    {
        public bool ValidateTempPayslipAdditions(dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidated = true;

            try
            {
            }
            catch (SqlException ex)
            {
                blnValidated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnValidated = false;
                throw ex;
            }

            return blnValidated;

        }

    }
}
