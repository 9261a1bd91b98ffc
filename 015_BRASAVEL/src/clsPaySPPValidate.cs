/*
 * Receives a paternity pay row and the message list without reading either. No messages are added,
 * and the method returns true for every row, so any failure in a combined validation comes from
 * elsewhere.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Paternity pay validation rules
    /// </summary>
    public class clsPaySPPValidate
    {
        /// <summary>
        /// Validate
        /// </summary>
        /// <param name="vdrPaySPP"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidatePaySPP(DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
