/*
 * Checks a report message link row, adds any problems to the caller's message list, and returns
 * false if a check fails.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsReportMessageLinkValidate
    {

        #region BLLValidatePublic

        //HPQ ValidateReportMessageLink
        public bool ValidateReportMessageLink(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            // The try block holds no checks, so every call returns true and leaves rlsBLLMessage
            // unchanged. Exceptions are rethrown to the caller.
            try
            {

            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        #endregion
    }
}
