/*
 * Checks an employee pension fund row before it is stored, rejecting it when lngFKPensionFund is
 * zero. A rejection appends a Critical message to the caller's list and returns false, and any
 * exception is rethrown rather than turned into false.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsEmployeePensionFundValidate
    {
        public bool ValidateEmployeePensionFund(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                // Only zero counts as missing; any other value, negative ones included, passes.
                if (vdrEmployeePensionFund.lngFKPensionFund==0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension Fund must be supplied", clsEnum.enmMessageType.Critical));
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
