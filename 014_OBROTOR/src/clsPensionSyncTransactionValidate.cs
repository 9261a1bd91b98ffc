using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace BRASAVEL
{
    //The class to verify valid business critieria within the business logic layer
    public class clsPensionSyncTransactionValidate
    {   
    /// <summary>
    /// Always returns true because the try block is empty, so every pension sync transaction row
    /// passes and no message is added to the list.
    /// </summary>
    public bool ValidatePensionSyncTransaction(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            try
            {
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            // The catch blocks can never run here since nothing inside the try can throw.
            return blnRtn;
        }
    }
}
