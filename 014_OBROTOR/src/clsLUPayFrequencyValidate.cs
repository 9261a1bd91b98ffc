#region Using directives

using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

#endregion


namespace OBROTOR
{
    /// <summary>
    /// Row validator for pay frequency rows. It holds no rules and accepts every row.
    /// </summary>
    public class clsLUPayFrequencyValidate
    {
        #region Functions

        /// <summary>
        /// Validates a clsLUPayFrequencyRow row - 
        /// ensures that the table is validated to be inserted into the database without errors.
        /// </summary>
        /// <param name="vdrLUPayFrequency">A typed LUPayFrequency data row.</param>
        /// <param name="rlsBLLMessage">A generics list of clsBLLMessage.</param>
        /// <returns><c>true</c> if table row passed all rules, <c>false</c> otherwise.</returns>
        public bool ValidateLUPayFrequency(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Nothing changes this flag, so the result is always true and the message list is
            // never written.
            bool blnFunctionReturn = true;

            try
            {
            }
            catch (SqlException sex)
            {
                // Unreachable while the try block holds no statements.
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        #endregion
    }
}
