/*
 * Acts as the validation step for an employee SMP row, giving pass or fail and possibly adding
 * messages to the shared list.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsEmployeeSMPValidate
    {
        /// <summary>
        /// Because the try block is empty, any row, even null, returns true and rlsBLLMessage stays
        /// as passed in.
        /// </summary>
        public bool ValidateEmployeeSMP(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowValidated = true;

            try
            {
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowValidated = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowValidated = false;
                throw vexGenException;
            }
            return blnRowValidated;
        }
    }
}
