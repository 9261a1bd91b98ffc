using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;
using System.Collections.Generic;


namespace BRASAVEL
{
    /// <summary>
    /// Validator for company index rows. Its only test is whether the shared message list already
    /// holds messages.
    /// </summary>
    public class clsCompanyIndexValidate
    {
        //method ValidateCompanyIndex - requires 2 parameters - the row to validate and the list of messages raised so far, 
        //this method returns a boolean (successful result), 
        //goal with this is : report whether any validation messages exist, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool ValidateCompanyIndex(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            // The row vdrCompanyIndex is never read, so the result depends only on rlsBLLMessage.
            // Messages left in the list from earlier checks make this return false even for a good
            // row, so callers that want a fresh check must clear the list first. A null list makes
            // Count throw, and that exception is rethrown by the general catch.
            try
            {
                //check to see if we have a list count greater than 0 which means that 
                //validation failed.
                if (rlsBLLMessage.Count > 0)
                {
                    // Any count of 1 or more means failure. An empty list is the only way to get
                    // true.
                    blnSuccess = false;
                }
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end ValidateCompanyIndex method
    }
}
