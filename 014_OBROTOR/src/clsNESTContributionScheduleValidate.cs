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
    /// Row validator for contribution schedule rows. It holds no rules, so every row passes.
    /// </summary>
    public class clsNESTContributionScheduleValidate
    {
        #region Functions

        /// <summary>
        /// Validates a clsNESTContributionScheduleRow row - 
        /// ensures that the table is validated to be inserted into the database without errors.
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">A typed NESTContributionSchedule data row.</param>
        /// <param name="rlsBLLMessage">A generics list of clsBLLMessage.</param>
        /// <returns><c>true</c> if table row passed all rules, <c>false</c> otherwise.</returns>
        public bool ValidateNESTContributionSchedule(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, and nothing in the body sets it false. The method therefore always
            // returns true and never adds to rlsBLLMessage.
            bool blnFunctionReturn = true;

            try
            {
            }
            catch (SqlException sex)
            {
                // Cannot be reached while the try block is empty.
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
