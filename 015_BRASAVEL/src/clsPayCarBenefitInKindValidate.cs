/*
 * Checks a car benefit-in-kind row only by inspecting the message list: any message already
 * present in rlsBLLMessage makes the result false, whatever the row holds.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPayCarBenefitInKindValidate
    {

        public Boolean ValidatePayCarBenefitInKind(dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;

            try
            {

                // With one earlier message in the list the method returns false; with none it
                // returns true. A null list throws, and the catch rethrows it.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRecordStatus = false;
                }
            }
            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }
    }
}
