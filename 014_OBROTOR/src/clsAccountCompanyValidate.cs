/*
 * Entry point for checking an account company row, with problems reported through the caller's
 * message list; its try block holds no checks, so the method returns true and leaves the list
 * unchanged.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;


namespace OBROTOR
{
    public class clsAccountCompanyValidate
    {


        #region Public Procedures
        public bool ValidateAccountCompany(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {



            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        #endregion
    }

}
