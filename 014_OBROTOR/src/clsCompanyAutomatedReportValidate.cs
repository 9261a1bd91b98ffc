/*
 * Validation step for a company automated report row. The try block holds no checks, so
 * ValidateCompanyAutomatedReport returns true for any row and leaves the message list as it was
 * passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Class to validate CompanyAutomatedReport business entity
    /// </summary>
    public class clsCompanyAutomatedReportValidate
    {
        /// <summary>
        /// The row is not read. Exceptions raised inside the try block would be rethrown to the
        /// caller rather than returned as false.
        /// </summary>
        public bool ValidateCompanyAutomatedReport(QUAVOLIX.Datasets.Standard.dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;

            try
            {
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }
    }
}
