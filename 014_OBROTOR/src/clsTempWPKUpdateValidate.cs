using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Validation rules for tblTempWPKUpdate rows. Only existing messages are checked.
    /// </summary>
    public class clsTempWPKUpdateValidate
    {
        /// <summary>
        /// Validates all fields on a row of tblTempWPKUpdate before allowing an Insert or Update.
        /// </summary>
        /// <param name="vdrTempWPKUpdate">Row of data in tblTempWPKUpdate</param>
        /// <param name="rlsBLLMessage">BLL Messages</param>
        /// <returns>True or False</returns>
        public bool ValidateTempWPKUpdate(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidate = true;

            try
            {
                // Any earlier message fails the row, while an empty list passes it. A null list
                // throws, and the exception is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnValidate = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnValidate = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnValidate = false;
                throw ex;
            }

            return blnValidate;
        }
    }
}
