/*
 * Supplies the validation step for one report-import-anomaly dataset row. The row comes in by
 * value, a clsBLLMessage list is shared by reference for messages, and a bool comes out.
 * Exceptions inside are rethrown, so a caller sees them directly.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsReportImportAnomalyValidate
    {

        #region Validation methods
        public bool ValidateReportImportAnomaly(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            { 
                }
            catch (SqlException sqlExc)
            {
                blnRtn = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }
        #endregion

    }
}
