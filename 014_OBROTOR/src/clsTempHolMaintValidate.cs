/*
 * Validation hook for temporary holiday maintenance rows: ValidateTempHolMaint runs no checks in
 * its try block, so it returns true for any row and leaves rlsBLLMessage as given.
 */
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using Standard = DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempHolMaintValidate
    {
        public bool ValidateTempHolMaint(Standard.dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
    }
}
