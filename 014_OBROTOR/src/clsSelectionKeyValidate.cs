/*
 * Validates a selection-key row for the business layer; the result depends only on rlsBLLMessage,
 * which yields false when it already has any entry and true when it is empty.
 */
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using Standard = QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsSelectionKeyValidate
    {
        /// <summary>
        /// With one earlier message the count is 1 and false is returned. A null list throws inside
        /// the try, and that exception is rethrown.
        /// </summary>
        public bool ValidateSelectionKey(Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            {
                //if any validation failures then do not carry on
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
    }
}
