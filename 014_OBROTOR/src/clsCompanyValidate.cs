using System;
using System.Collections.Generic;

using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// This class carries out the validation required before a row in tblCompany is updated or inserted
    /// It is called from the similar class associated with tblCompany
    /// </summary>
    public class clsCompanyValidate
    {
             
        /// <summary>
        /// This method validates a row of company data for insertion of its details in the database
        /// </summary>
        public bool ValidateCompany(dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {

                // Trim means a name made only of spaces is rejected, just as an empty one is. A
                // null name makes Trim throw, so the exception reaches the caller instead of
                // producing a message.
                if (vdrCompany.strCompanyName.Trim().Length == 0)
                {
                    // The message is added to the caller's list rather than replacing it, so
                    // messages from other checks are kept. A Critical message marks the row as not
                    // savable.
                    rlsBLLMessage.Add(new clsBLLMessage("Company Name must be supplied.", clsEnum.enmMessageType.Critical));
                    blnReturn = false;
                }
                
                
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
    }
}
