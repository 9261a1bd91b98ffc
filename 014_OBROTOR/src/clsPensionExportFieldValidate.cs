/*
 * Gives a pass or fail answer for a pension export field row, with messages going to the caller's
 * ref list. Its try block holds no checks, so it returns true. Exceptions caught there are
 * rethrown.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    #region Class clsPensionExportFieldValidate
    public class clsPensionExportFieldValidate
    {
        public Boolean ValidatePensionExportField(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnValidatedOk = true;
            try
            {            }
            catch (SqlException sqlExcp)
            {
                blnValidatedOk = false;
                throw sqlExcp;
            }
            catch (Exception excp)
            {
                blnValidatedOk = false;
                throw excp;
            }

            return blnValidatedOk;
        }
    }
    #endregion
}
