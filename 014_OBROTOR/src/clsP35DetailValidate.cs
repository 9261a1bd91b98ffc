/*
 * Validation step for a P35 detail row: ValidateP35Detail receives the row and the caller's
 * message list by reference, then returns true and adds no message to the list.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using static QUAVOLIX.Datasets.Standard.dstP35Detail;


namespace OBROTOR
{
    public class clsP35DetailValidate
    {
        public bool ValidateP35Detail
        (
            tblP35DetailRow vdrP35Detail
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // Starts true; only the catch paths change it, and both rethrow, so any value that is
            // returned is true.
            bool blnSucceeded = true;

            try
            {
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }
    }
}
