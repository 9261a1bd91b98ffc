/*
 * Validation gate for a company index row that passes or fails on the state of the shared message
 * list rather than on the row's own fields.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Class to validate CompanyIndex business entity
    /// </summary>
    public class clsCompanyIndexValidate
    {
        /// <summary>
        /// The row argument is not read. The result depends only on rlsBLLMessage, so any message
        /// already in the list fails this check.
        /// </summary>
        public bool ValidateCompanyIndex(QUAVOLIX.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;

            try
            {
                #region if list has any messages, we fail the validation
                // Any message already present, whoever added it, gives false; an empty list gives
                // true. Example: a count of 1 returns false, a count of 0 returns true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnFunctionSucceeded = false;
                }
                #endregion
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }
    }
}
