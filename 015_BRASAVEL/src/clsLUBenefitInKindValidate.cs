/*
 * Adds no messages of its own and returns false whenever the caller's list already holds at least
 * one message, whatever that message says.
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
    public class clsLUBenefitInKindValidate
    {
        public bool ValidateLUBenefitInKind(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
                // The count includes messages added before this call, so a list that arrives
                // holding one earlier warning makes this return false; an empty list gives true.
                if (rlsBLLMessage.Count > 0)
                {
                    bln = false;
                }
            }
            catch (SqlException ex)
            {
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
