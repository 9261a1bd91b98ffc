/*
 * Validates a partner details row before it is stored. The method returns true for any row and
 * adds nothing to rlsBLLMessage.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPartnerDetailsValidate
    {
        public bool ValidatePartnerDetails(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // Both catch blocks rethrow, so the caller sees the exception rather than a false
                // return.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }
    }
}
