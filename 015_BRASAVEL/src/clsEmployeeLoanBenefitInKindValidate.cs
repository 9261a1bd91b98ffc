/*
 * Gives employee loan benefit-in-kind rows a validation entry point. The result depends only on
 * the caller's message list and fails when that list already holds entries.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsEmployeeLoanBenefitInKindValidate
    {
        public bool ValidateEmployeeLoanBenefitInKind(dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow vdrEmployeeLoanBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true; 

            try
            {
                // A list holding one earlier message gives false and an empty list gives true. A
                // null list throws NullReferenceException, which the catch rethrows.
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
