using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
	/// <summary>
	/// Validation hook for error log rows. Every row passes and no message is added to the list.
	/// </summary>
	public class clsErrorLogValidate
	{
        #region Method

        /// <summary>
        /// Validate tblErrorLog
        /// </summary>
        /// <param name="vdrErrorLog">tblErrorLogRow reference</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = validates, false = doesn't validate</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool ValidateErrorLog(QUAVOLIX.Datasets.Standard.dstErrorLog.tblErrorLogRow vdrErrorLog,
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
