/*
 * Accepts every company activity row, null included. The try block is empty, so the method always
 * returns true and leaves the caller's message list exactly as it was passed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsCompanyActivityValidate
    {
        public bool ValidateCompanyActivity(QUAVOLIX.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage)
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
