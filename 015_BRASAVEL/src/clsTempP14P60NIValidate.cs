/*
 * Exposes a validation entry point for one tblTempP14P60NI row, returning a success flag.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
    using DORVAVO.Datasets.Standard;

    public class clsTempP14P60NIValidate
    {
        public bool ValidateTempP14P60NI(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool _Success = true;

            // The try block holds no statements, so no exception arises and the result is always
            // true.
            try
            {
            }
            catch (SqlException e)
            {
                _Success = false;
                throw e;
            }
            catch (Exception e)
            {
                _Success = false;
                throw e;
            }

            return _Success;
        }
    }
}
