/*
 * Gives RTI-log-to-car-benefit-in-kind rows a validation entry point. The outcome depends only on
 * the caller's message list and fails whenever that list already holds entries.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsRTILogToEmployeeCarBenefitInKindValidate
    {
        public bool ValidateRTILogToEmployeeCarBenefitInKind(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;

            try
            {
                // For example, a list with two messages from earlier checks gives false and an
                // empty list gives true. A null list raises NullReferenceException, which is
                // rethrown to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSucceeded = false;
                }

                return blnSucceeded;
            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
