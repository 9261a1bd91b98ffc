/*
 * Checks a tblTempBulkEmpAddDed row and takes a ref list for messages. The try block holds no
 * statements, so the method returns true for every row, null included, and adds nothing to
 * rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsTempBulkEmpAddDedValidate
    {

        public bool ValidateTempBulkEmpAddDed(QUAVOLIX.Datasets.Standard.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {

            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

    }
}
