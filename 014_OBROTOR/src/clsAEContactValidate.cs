using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstAEContactTableAdapters;  

namespace OBROTOR
{
    /// <summary>
    /// Validator for AE contact rows. It has no checks, so any row is accepted.
    /// </summary>
    public class clsAEContactValidate
    {
        /// <summary>
        /// Validate a row.
        /// </summary>
        /// <param name="vdrAEContact">The row to be validated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool ValidateAEContact(dstAEContact.tblAEContactRow vdrAEContact, 
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true with an empty try block, so the method always returns true and
            // rlsBLLMessage stays untouched.
            bool blnSuccessful = true;


            try
            {

            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw e;
            } 

            return blnSuccessful;
        }
    }
}
