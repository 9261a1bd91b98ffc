/*
 * Takes an uplift row and the caller's message list and returns true, because no validation rule
 * runs in the try block and no message is added.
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
    public class clsTempTaxCodeUpliftValidate
    {
        public bool ValidateTempTaxCodeUplift(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
            }
            catch (SqlException ex)
            {
                // Each handler rethrows, so an exception reaches the caller directly and this
                // method returns no false result for it.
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
