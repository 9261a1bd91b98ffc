/*
 * Returns true for every company row, because the try block is empty; neither the row nor the
 * caller's message list is touched.
 */
using System;
using System.Data.SqlTypes;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using BELDAVO;
using System.Web;
/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL
{
    public class clsTempCompanyValidate
    {
        public bool ValidateTempCompany(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
            }
            catch (SqlException ex)
            {
                // SQL and other exceptions are rethrown alike, so any failure leaves this method
                // as an exception.
                bln = false;
                throw ex;
            }
            catch (Exception ex)
            {
                bln = false;
                throw ex;
            }
            return bln;
        }
    }
}
