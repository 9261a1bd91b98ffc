/*
 * Checks a tblTempQPortalUpdate row and takes a ref list for messages. The try block holds no
 * statements, so the method returns true for every row, null included, and adds nothing to
 * rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsTempQPortalUpdateValidate
    {

        public bool ValidateTempQPortalUpdate(QUAVOLIX.Datasets.Standard.dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {

            }
            catch (SqlException SQLDBException)
            {
                blnReturn = false;
                throw SQLDBException;
            }
            catch (Exception UnknownException)
            {
                blnReturn = false;
                throw UnknownException;
            }
            return blnReturn;
        }

    }
}
