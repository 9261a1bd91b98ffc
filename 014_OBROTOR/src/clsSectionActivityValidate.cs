using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using BRASAVEL;
using Microsoft.Win32;

namespace BRASAVEL
{
    /// <summary>
    /// Handles validation methods for the Section Activity Business Logic objects
    /// </summary>
    public class clsSectionActivityValidate
    {
        /// <summary>
        /// Validates the passed Section Activity Data Row against business logic rules
        /// </summary>
        /// <param name="vdrSectionActivity">Section Activity Data Row to be validated against business rules</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A Boolean indicating a pass or fail from the validation process</returns>
        public Boolean ValidateSectionActivity(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // With no checks in the try block, this always returns true and never adds to
            // rlsBLLMessage.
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

            // Always true, so any Section Activity row passes.
            return blnSuccessful;
        }
    }
}
