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
    /// Row validator for end-of-year pay rows. It has no rules, so any row is accepted.
    /// </summary>
    public class clsEndOfYearPayAEOValidate
    {
        #region Functions

        /// <summary>
        /// Validates a clsEndOfYearPayAEORow row - 
        /// ensures that the table is validated to be inserted into the database without errors.
        /// </summary>
        /// <param name="vdrEndOfYearPayAEO">A typed EndOfYearPayAEO data row.</param>
        /// <param name="rlsBLLMessage">A generics list of clsBLLMessage.</param>
        /// <returns><c>true</c> if table row passed all rules, <c>false</c> otherwise.</returns>
        public bool ValidateEndOfYearPayAEO(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Never set false, so the method always returns true and adds no messages.
            bool blnFunctionReturn = true;

            try
            {
            }
            catch (SqlException sex)
            {
                // Unreachable until code is placed inside the try block.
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
