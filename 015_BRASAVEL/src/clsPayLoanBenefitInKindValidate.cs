using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Pay loan and benefit in kind validation rules
    /// </summary>
    public class clsPayLoanBenefitInKindValidate
    {
        /// <summary>
        /// Validate pay loan and benefit in kind
        /// </summary>
        /// <param name="vdrPayLoanBenefitInKind"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidatePayLoanBenefitInKind(DORVAVO.Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // Fails whenever the shared list already holds messages from earlier validation,
                // even though this method adds none itself.
                if (rlsBLLMessage.Count > 0)
                {
                    blnResult = false;
                }                
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                // Rethrown so the caller sees the database failure; the false result is never
                // returned on this path.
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
