/*
 * Validation hook for a company link row that returns a bool and can add messages to the caller's
 * list. As written, it adds no messages and returns true for every row passed in, null included,
 * so a caller proceeding on true always proceeds.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using DraleRix.Enums;

namespace OBROTOR
{
    public class clsCompanyLinkValidate
    {
        // Validate the record.
        public bool ValidateCompanyLink(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Initial assumption is that validation has passed.
            bool blnRetValue = true;

            try
            {
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }
    }
}
