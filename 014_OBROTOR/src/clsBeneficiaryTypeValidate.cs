/*
 * Validation entry point for a beneficiary-type row. It takes the caller's message list by ref and
 * returns a bool that starts true. Its handlers only set false and rethrow, so it reports failure
 * only by throwing and otherwise returns true.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Data.SqlClient;
using DraleRix.Standard;
using DraleRix.Portal;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using OBROTOR.Classes.DateMethods;
using OBROTOR.Classes.Statistics.Components;
namespace OBROTOR
{
    public class clsBeneficiaryTypeValidate
    {
        public bool ValidateBeneficiaryType(dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }
    }
}
