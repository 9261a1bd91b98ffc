using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Validator for company fortnight rows. It has no checks, so every row passes.
    /// </summary>
    public class clsCompanyTwoWeekValidate
    {
        /// <summary>
        /// Validate a row.
        /// </summary>
        /// <param name="vdrCompanyTwoWeek">The row to be validated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool ValidateCompanyTwoWeek(dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, 
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true with an empty try block, so the method always returns true and never
            // adds to rlsBLLMessage.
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
