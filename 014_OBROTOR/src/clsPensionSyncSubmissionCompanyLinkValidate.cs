using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Validator for company link rows. It holds no checks, so every row passes and no message is
    /// ever added.
    /// </summary>
    public class clsPensionSyncSubmissionCompanyLinkValidate
    {
        /// <summary>
        /// Validates a row.
        /// </summary>
        /// <param name="vdrPensionSyncSubmissionCompanyLink">The dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow that contains the data to validate.</param>
        /// <param name="rlsBLLMessage">The list of messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean ValidatePensionSyncSubmissionCompanyLink(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // With an empty try block, true is always returned and the catch blocks are never
            // reached.
            Boolean blnRetValue = true;

            try
            {
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
    }
}
