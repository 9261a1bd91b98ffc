using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using OBROTOR;
using Microsoft.Win32;

namespace OBROTOR
{
    /// <summary>
    /// Handles validation methods for the Report Business Logic objects
    /// </summary>
    public class clsReportValidate
    {
        /// <summary>
        /// Validates the passed Report Data Row against business logic rules
        /// </summary>
        /// <param name="vdrReport">Report Data Row to be validated against business rules</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A Boolean indicating a pass or fail from the validation process</returns>
        public Boolean ValidateReport(dstReport.tblReportRow vdrReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Nothing in the try block sets this to false, so the method always returns true.
            Boolean blnSuccessful = true;
            try
            {
                //No business rules to validate
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // The try block is empty, so these catch blocks cannot be reached as written.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }

            // Always true, and rlsBLLMessage is left untouched.
            return blnSuccessful;
        }
    }
}
