/*
 * Checks a pension fund row before it is saved and records each problem in the caller's message
 * list. Every check runs, so one call can add several messages. Only Critical messages set the
 * result to false; the scheme-reference Warning leaves it true.
 */
using System.Collections.Generic;

namespace OBROTOR
{
    public class clsPensionFundValidate
    {
        public bool ValidatePensionFund(QUAVOLIX.Datasets.Standard.dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            try
            {
                // Because of the Trim, a name of only spaces counts as missing. rlsBLLMessage must
                // be non-null once any message is added.
                if (vdrPensionFund.strPensionFundName.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension fund name should be supplied", clsEnum.enmMessageType.Critical));
                    blnSuccessfull = false;
                }
                if (vdrPensionFund.strSchemeRef.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Warning: Scheme reference may be required in any pension provider submissions", clsEnum.enmMessageType.Warning));
                }
                // A beneficiary key of 0 is treated as none chosen, and it is an error only when
                // the fund is the default auto-enrolment pension.
                if (vdrPensionFund.lngFKBeneficiary == 0 && vdrPensionFund.blnDefaultAEPension)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension provider (beneficiary) should be supplied for auto enrolment schemes", clsEnum.enmMessageType.Critical));
                    blnSuccessfull = false;
                }
                // The contribution rules apply only to the default auto-enrolment pension; other
                // funds skip all three percentage checks.
                if (vdrPensionFund.blnDefaultAEPension)
                {
                    if (vdrPensionFund.blnNetPayArrangement)
                    {
                        // Employee and employer percentages are summed, with a floor of 2.0 under
                        // a net pay arrangement and 1.8 otherwise. For example, 0.8 + 1.0 = 1.8
                        // passes without net pay but fails with it.
                        if (vdrPensionFund.dblEePercentage + vdrPensionFund.dblErPercentage < 2.0)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: Total contributions should be 2% or greater", clsEnum.enmMessageType.Critical));
                            blnSuccessfull = false;
                        }
                    }
                    else if (!vdrPensionFund.blnNetPayArrangement)
                    {
                        if (vdrPensionFund.dblEePercentage + vdrPensionFund.dblErPercentage < 1.8)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: Total contributions should be 1.8% or greater", clsEnum.enmMessageType.Critical));
                            blnSuccessfull = false;
                        }
                    }
                    // This is checked independently of the total, so 1.5 + 0.5 = 2.0 passes the
                    // total check but fails here because the employer share is below 1.0.
                    if (vdrPensionFund.dblErPercentage < 1.0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Error: Employer contribution should be 1.0% or greater", clsEnum.enmMessageType.Critical));
                        blnSuccessfull = false;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
