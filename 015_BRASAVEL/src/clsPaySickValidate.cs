/*
 * Returns true for any row, since the try block applies no rules and the caller's message list is
 * left unchanged.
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
    public class clsPaySickValidate
    {
        public bool ValidatePaySick(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
            }
            catch (SqlException ex)
            {
                // Exceptions are rethrown by both handlers, so the caller sees the failure itself
                // instead of a false result.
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
