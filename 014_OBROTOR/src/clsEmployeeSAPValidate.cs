/*
 * Serves as the validation hook for an employee SAP row, reporting whether it passes and
 * collecting messages in the caller's list.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsEmployeeSAPValidate
    {
        /// <summary>
        /// The empty try block means every row, null included, is accepted and no message is
        /// appended.
        /// </summary>
        public bool ValidateEmployeeSAP(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP,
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
