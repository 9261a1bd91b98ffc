/*
 * Validation step for a user report printer row. Its try block holds no checks, so the method
 * returns true on every call and adds nothing to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;

namespace OBROTOR
{
    public class clsUserReportPrinterValidate
    {
        // valdiate row
        public Boolean ValidateUserReportPrinter(QUAVOLIX.Datasets.Standard.dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage)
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
