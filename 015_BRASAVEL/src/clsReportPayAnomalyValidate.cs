/*
 * Validates a report pay anomaly row before it is stored. The method returns true for every row,
 * and the message list comes back as given.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsReportPayAnomalyValidate
    {
        public bool ValidateReportPayAnomaly(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // An exception here reaches the caller; the false set just before the throw is
                // never returned.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
