using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using OBROTOR;
using Microsoft.Win32;

namespace OBROTOR
{
    /// <summary>
    /// Handles validation methods for the Role Business Logic objects
    /// </summary>
    public class clsRoleValidate
    {
        /// <summary>
        /// Validates the passed Role Data Row against business logic rules
        /// </summary>
        /// <param name="vdrRole">Role Data Row to be validated against business rules</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A Boolean indicating a pass or fail from the validation process</returns>
        public Boolean ValidateRole(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            try
            {
                // Fails if the list already holds any message, including ones added before this
                // call. Callers must pass an empty list or earlier messages will fail the role.
                // For example, one earlier message gives false.
                if (rlsBLLMessage.Count > 0)
                {
                    // No message is added here; the failure reason is whatever the list already
                    // held.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }

            // True only when the passed list was empty.
            return blnSuccessful;
        }
    }
}
