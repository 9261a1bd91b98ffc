/*
 * Validation hook for tblTaxDistrict rows that, as written, inspects nothing: every call returns
 * true.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
// Validates data for the Update and Insert methods
namespace OBROTOR
{
    public class clsTaxDistrictValidate
    {
        public bool ValidateTaxDistrict(QUAVOLIX.Datasets.Standard.dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The try body is empty, so neither catch can run and the result stays true, even for
            // a null row, with rlsBLLMessage left unchanged.
            bool lblnSuccessful = true;
            try
            {
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }
    }
}
