using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
	/// <summary>
	/// Validation hook for employee brought-forward rows. Every row passes and no message is added
	/// to the list.
	/// </summary>
	public class clsEmployeeBFValidate
	{
        #region Method

        /// <summary>
        /// Validate tblEmployeeBF
        /// </summary>
        /// <param name="vdrEmployeeBF">tblEmployeeBFRow reference</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = validates, false = doesn't validate</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool ValidateEmployeeBF(DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
                ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Variables
            bool blnValidated = true;

            //Business logic
            try
            {
            }
            catch (SqlException x)
            {
                //Set return to false
                blnValidated = false;

                throw x;
            }
            catch (Exception x)
            {
                //Set return to false
                blnValidated = false;

                throw x;
            }

            return blnValidated;
        }

        #endregion
    }
}
