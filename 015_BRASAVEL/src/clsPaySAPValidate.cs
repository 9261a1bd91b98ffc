/*
 * Accepts an adoption pay row and the message list without examining either one. Nothing is
 * appended to the list, and the result is always true, so combined validation outcomes depend
 * entirely on the other validators.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Adoption pay validation rules
    /// </summary>
    public class clsPaySAPValidate
    {
        /// <summary>
        /// Validate
        /// </summary>
        /// <param name="vdrPaySAP"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidatePaySAP(DORVAVO.Datasets.Standard.dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage)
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
