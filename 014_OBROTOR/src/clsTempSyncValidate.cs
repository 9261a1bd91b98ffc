/*
 * Judges a temp-sync row solely by the message list passed in; the row itself is not inspected.
 */
using QUAVOLIX.Datasets.Standard;

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsTempSyncValidate
    {
        public bool ValidateTempSync(dstTempSync.tblTempSyncRow vdrTempSync, ref List<clsBLLMessage> rlsBLLMessage)
        {
            
            var blnValidTempSync=true;
            try
            {
               
                // Any message already in the list, such as one added by an earlier validation
                // step, makes the result false. A null list throws here, and that exception is
                // rethrown to the caller.
                if (rlsBLLMessage.Count >0)
                {
                    blnValidTempSync=false;
                }


            }
            catch (SqlException e)
            {
                blnValidTempSync = false;
                throw e;
            }
            catch (Exception e)
            {
                blnValidTempSync = false;
                throw e;
            }
            return blnValidTempSync;
        }


    }
}
