/*
 * Provides the validation step for NestSubmissionEmployeeLink rows.
 * ValidateNestSubmissionEmployeeLink receives one typed row and the caller's message list by
 * reference, adds no messages itself and returns true, and its catch blocks rethrow any exception
 * raised inside it.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QPAYE1617;
using QUAVOLIX.Datasets;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsNestSubmissionEmployeeLinkValidate
    {
        public bool ValidateNestSubmissionEmployeeLink(QUAVOLIX.Datasets.Standard.dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }
    }
}
