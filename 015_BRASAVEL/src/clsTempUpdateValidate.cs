/*
 * Provides ValidateTempUpdate for a temp update row with a caller-owned message list passed by
 * reference; nothing runs in its try block, so the result is true for any row and the list is
 * unchanged.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Lists.Table;
using DORVAVO;

using static DORVAVO.Datasets.Standard.dstTempUpdate;

using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsTempUpdateValidate
    {
        public bool ValidateTempUpdate(tblTempUpdateRow vdrTempUpdate, ref List<clsBLLMessage> rlsBLLMessage)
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
