/*
 * Checks an employee pension fund row. A row whose lngFKPensionFund is 0 gets a Critical message
 * appended to rlsBLLMessage and the result false. Any other value, negative included, passes.
 * Messages already in the list are kept and do not affect the result.
 */
#region Imports
using System;
using System.Collections.Generic;

using GalneRen;

using DORVAVO.Datasets.Standard;
#endregion

namespace BRASAVEL
{
    public class clsEmployeePensionFundValidate
    {
        #region Functions

        public bool ValidateEmployeePensionFund(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                //Ensure that there is a Pension Fund
                if (vdrEmployeePensionFund.lngFKPensionFund == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension Fund must be supplied", clsEnum.enmMessageType.Critical));
                    blnResult = false;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;

        }
        #endregion
    }
}
