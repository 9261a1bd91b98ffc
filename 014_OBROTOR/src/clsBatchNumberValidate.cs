/*
 * Validation hook for one batch number row, used in the same way as the other validators in this
 * namespace: the caller passes in the row and its own message list, and it gets back a success
 * flag.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstBatchNumberTableAdapters;
/// <summary>
///           Summary description for clsBatchNumberValidate
/// </summary>
namespace OBROTOR
{
    public class clsBatchNumberValidate
    {
        /// <summary>
        /// The result starts as true and is returned unchanged, and exceptions from the body are
        /// rethrown rather than turned into a false return.
        /// </summary>
        public bool ValidateBatchNumber(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Local default variables
            bool lblnResult = true;

            try
            {
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }
    }
}
