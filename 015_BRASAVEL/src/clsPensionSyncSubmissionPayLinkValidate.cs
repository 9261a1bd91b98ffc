/*
 * Checks a pension sync submission pay link row against a shared message list. The try block holds
 * no statements, so the method returns true without reading the row or adding messages.
 */
using System;
using System.Data.SqlClient;
using System.Transactions;
using System.Collections.Generic;
using Microsoft.Win32;
using Microsoft.VisualBasic;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPensionSyncSubmissionPayLinkValidate
    {
        public bool ValidatePensionSyncSubmissionPayLink(DORVAVO.Datasets.Standard.dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsValid = true;
            try
            {
            }
            catch (SqlException exdSQL)
            {
                blnIsValid = false;
                // Any exception is rethrown to the caller, so no bool is returned in that case.
                throw exdSQL;
            }
            catch (Exception exdEx)
            {
                blnIsValid = false;
                throw exdEx;
            }
            return blnIsValid;
        }
    }
}
