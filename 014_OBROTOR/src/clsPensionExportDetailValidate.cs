/*
 * Validation hook for a pension export detail row that always approves it. The try block is empty,
 * so nothing is added to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPensionExportDetailValidate
    {

        public bool ValidatePensionExportDetail(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Stays true, so callers that gate writes on this result proceed. The catch blocks
            // only rethrow whatever reaches them.
            bool blnReturn = true;
            try
            {
            }
            catch (SqlException objSQLException)
            {
                blnReturn = false;
                throw objSQLException;
            }
            catch (Exception objException)
            {
                blnReturn = false;
                throw objException;
            }

            return blnReturn;
        }
    }
}
