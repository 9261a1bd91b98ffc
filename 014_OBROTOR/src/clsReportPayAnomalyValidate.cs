/*
 * Accepts any pay-anomaly report row: the try block holds no checks, so ValidateReportPayAnomaly
 * returns true and leaves rlsBLLMessage as passed.
 */
using QUAVOLIX.Datasets.Standard;

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsReportPayAnomalyValidate
    {
        public bool ValidateReportPayAnomaly(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            
            // Since neither parameter is dereferenced, null arguments also yield true rather than
            // an exception.
            var blnValidReportPayAnomaly=true;
            try
            {

            }
            catch (SqlException e)
            {
                blnValidReportPayAnomaly = false;
                throw e;
            }
            catch (Exception e)
            {
                blnValidReportPayAnomaly = false;
                throw e;
            }
            return blnValidReportPayAnomaly;
        }


    }
}
