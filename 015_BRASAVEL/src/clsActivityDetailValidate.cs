/*
 * Gives callers ValidateActivityDetail, which takes an activity detail row and a message list by
 * reference and returns a bool; with nothing in its try block, it returns true for any row and
 * adds no message.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Lists.Table;
using DORVAVO;

using static DORVAVO.Datasets.Standard.dstActivityDetail;

using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsActivityDetailValidate
    {
        public bool ValidateActivityDetail(tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError)
        {



            bool blnReturnValue = true;

            try
            {
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
