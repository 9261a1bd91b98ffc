/*
 * Holds the check for pension scheme type rows. As written, ValidateLUPensionSchemeType accepts
 * any row: it returns true, adds nothing to rlsBLLMessage, and its catch blocks only rethrow.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsLUPensionSchemeTypeValidate
    {
        public bool ValidateLUPensionSchemeType(QUAVOLIX.Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }
    }

}
