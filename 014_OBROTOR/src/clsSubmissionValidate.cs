/*
 * Validation step for a submission row. The try block is empty, so every call returns true and
 * leaves the message list exactly as passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;

namespace OBROTOR
{
    public class clsSubmissionValidate
    {
        // valdiate row
        public Boolean ValidateSubmission(QUAVOLIX.Datasets.Standard.dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;

            try
            {
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }

            return pblnStatus;
        }
    }
}
