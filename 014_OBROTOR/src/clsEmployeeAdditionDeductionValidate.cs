/*
 * Checks an employee addition/deduction row: as written it returns true for any row, reading
 * neither the row nor rlsBLLMessage, so callers always see the row as valid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsEmployeeAdditionDeductionValidate
    {
        public Boolean ValidateEmployeeAdditionDeduction(DORVAVO.Datasets.Standard.dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {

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
