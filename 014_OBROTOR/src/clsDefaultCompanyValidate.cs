using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Validation for default-company rows.
    /// </summary>
    public class clsDefaultCompanyValidate
    {

        /// <summary>
        /// No checks are made on the row, so this returns true unless an exception occurs.
        /// </summary>
        public bool ValidateDefaultCompany(QUAVOLIX.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;

            try
            {

            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }
    }
}
