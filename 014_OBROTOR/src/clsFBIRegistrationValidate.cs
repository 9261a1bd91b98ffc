/*
 * Validation hook for a single FBIRegistration row. The try block is empty, so the method returns
 * true for any row and adds nothing to the message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsFBIRegistrationValidate
    {
        #region ValidationCapabilityDID - Validate FBIRegistration

        /// <summary>
        /// Returns true unless an exception is raised, and any exception is rethrown rather than
        /// reported as false.
        /// </summary>
        public bool ValidateFBIRegistration(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {

            }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion ValidationCapabilityDID - Validate FBIRegistration
    }
}
