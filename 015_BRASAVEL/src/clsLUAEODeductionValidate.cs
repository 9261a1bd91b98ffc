/*
 * Accepts an AEO deduction lookup row and the caller's message list, but reads neither. It adds no
 * messages and returns true for every row, so callers that combine several validators always see
 * this one pass.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// AEO deduction lookup validation rules
    /// </summary>
    public class clsLUAEODeductionValidate
    {
        /// <summary>
        /// Validate
        /// </summary>
        /// <param name="vdrLUAEODeduction"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidateLUAEODeduction(DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
