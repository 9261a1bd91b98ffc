/*
 * Validation step for one user employee row that accepts every row, because its try block performs
 * no checks.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsUserEmployeeValidate
    {

        public Boolean ValidateUserEmployee(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Nothing changes this before the return, so the method returns true, never reads
            // vdrUserEmployee and adds no message to rlsBLLMessage.
            Boolean blnRecordStatus = true;

            try
            {
            }
            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }
    }
}
