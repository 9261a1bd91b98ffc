/*
 * Validates a temporary payslip deductions row before it is saved. The method returns true for
 * every row and adds nothing to the message list passed by ref.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsTempPayslipDeductionsValidate
    {
        public bool ValidateTempPayslipDeductions(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // Both catch blocks rethrow, so the caller sees the exception instead of a false
                // return value.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
