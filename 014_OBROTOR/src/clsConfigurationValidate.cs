using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
	/// <summary>
	/// Validation hook for configuration rows. Every row passes and no message is added to the
	/// list.
	/// </summary>
	public class clsConfigurationValidate
	{
        #region Method

        /// <summary>
        /// Validate tblConfiguration
        /// </summary>
        /// <param name="vdrConfiguration">tblConfigurationRow reference</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = validates, false = doesn't validate</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool ValidateConfiguration(QUAVOLIX.Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration,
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
