/*
 * Always returns true for any company extension row, including null. With an empty try block no
 * field is examined and nothing is added to the caller's message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsCompanyExtensionValidate
    {
        public bool ValidateCompanyExtension(QUAVOLIX.Datasets.Standard.dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
    }
}
