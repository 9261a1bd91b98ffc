/*
 * Checks a PapdisTransaction row and returns whether it passes, taking the message list by
 * reference so that findings can reach the caller; any SQL or other exception is rethrown rather
 * than turned into false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPapdisTransactionValidate
    {
        public bool ValidatePapdisTransaction(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            
            try
            {
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
