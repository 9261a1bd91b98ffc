/*
 * Gives user report printer rows a validation entry point: ValidateUserReportPrinter returns true
 * for any row, null included, and leaves the caller's message list as passed in.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsUserReportPrinterValidate
    {
        public bool ValidateUserReportPrinter(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  /*Validation*/

            try
            {
                // The flag is never changed after initialisation, so this always returns true.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
