/*
 * Reports every RTI log row as valid: the try block runs no checks, so the method returns true and
 * adds nothing to the message list.
 */
using DORVAVO.Datasets.Standard;

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsRTILogValidate
    {
        public bool ValidateRTILog(dstRTILog.tblRTILogRow vdrRTILog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            
            // Neither argument is read, so a null row or a null list still gives true.
            var blnValidRTILog=true;
            try
            {

            }
            catch (SqlException e)
            {
                blnValidRTILog = false;
                throw e;
            }
            catch (Exception e)
            {
                blnValidRTILog = false;
                throw e;
            }
            return blnValidRTILog;
        }


    }
}
