using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    #region dstPayAEO

    /// <summary>
    /// Class for encapsulating PayAEO_
    /// </summary>
    public class clsPayAEOValidate
    {



        #region Functions

        /// <summary>
        /// Method for encapsulated validation code
        /// </summary>
        public bool ValidatePayAEO(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Starts true and the empty try block never changes it, so every pay record passes and
            // no message is added.
            bool blnReturn = true;

            try
            {

            }
            catch (SqlException ex)
            {
                blnReturn = false;
                // Only rethrows; nothing in the try block can raise an exception.
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return result of all our test
            return blnReturn;
        }

        #endregion Functions

    }
    #endregion dstPayAEO

}
