using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    ///  This class represents the date validation logic for the fields in the tblConfiguration table.
    /// </summary>
    public class clsConfigurationValidate
    {
        /// <summary>
        /// This method is the validation entry point for the configuration row.
        /// No field rules are currently applied, so the row is always accepted.
        /// </summary>
        /// <param name="vdrConfiguration">The typed dataset row containing the fields to validate.</param>
        /// <param name="rlsBLLMessage">The returned list of business rule validation error messages.</param>
        /// <returns>True if no validation errors occurs or false otherwise.</returns>
        public bool ValidateConfiguration(dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The try block is empty, so this always returns true and never adds a message to the
            // list.
            bool blnSuccessful = true;

            try
            {
            }
            catch (SqlException SQLex)
            {
                // This catch cannot run, since the try block holds no code that can throw.
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        } 
    }
}
