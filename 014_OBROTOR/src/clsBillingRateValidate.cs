/*
 * Validation hook for one billing rate row, following the same shape as the other validators here:
 * the caller supplies the row and its message list by reference and receives a success flag.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstBillingRateTableAdapters;
/// <summary>
/// Summary description for clsBillingRateValidate
/// </summary>
namespace OBROTOR
{
    public class clsBillingRateValidate
    {
        /// <summary>
        /// The flag starts as true and is what the method returns, and both catch blocks rethrow,
        /// so failures reach the caller as exceptions.
        /// </summary>
        public bool ValidateBillingRate(dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage)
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
