/*
 * Judges a temp sync row solely by the shared message list. vdrTempSync is never read, so the
 * outcome reflects only what earlier checks left in rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempSyncValidate
    {

        public Boolean ValidateTempSync(dstTempSync.tblTempSyncRow vdrTempSync, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;

            try
            {

                // A Count of 3 gives false and a Count of 0 gives true; if rlsBLLMessage is null,
                // the exception raised here is rethrown to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRecordStatus = false;
                }
            }
            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }
    }
}
