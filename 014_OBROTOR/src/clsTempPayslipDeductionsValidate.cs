/*
 * Validation hook for temp payslip deduction rows. The row is never read and nothing runs inside
 * the try block, so ValidateTempPayslipDeductions returns true for every row, including null, and
 * leaves rlsBLLMessage unchanged.
 */
using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
namespace OBROTOR
{
    public class clsTempPayslipDeductionsValidate
    {
        public bool ValidateTempPayslipDeductions(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            try
            {
    
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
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
