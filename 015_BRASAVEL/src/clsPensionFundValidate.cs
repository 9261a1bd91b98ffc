/*
 * Checks a pension fund row and appends one message for each rule it breaks, returning false when
 * any critical rule fails. All rules are evaluated on every call, so several messages can be added
 * at once. A blank scheme reference only warns and leaves the result true; every other failure
 * here is critical. Contribution minimums apply only to funds flagged as the default auto
 * enrolment pension, and the required total depends on whether a net pay arrangement is used.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Pension fund validation rules
    /// </summary>
    public class clsPensionFundValidate
    {
        /// <summary>
        /// Validate pension fund
        /// </summary>
        /// <param name="vdrPensionFund"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidatePensionFund(DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Whitespace-only names count as blank. A null name throws, and the exception is
                // rethrown.
                if (vdrPensionFund.strPensionFundName.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension fund name should be supplied", clsEnum.enmMessageType.Critical));
                    blnResult = false;
                }
                if (vdrPensionFund.strSchemeRef.Trim().Length == 0)
                {
                    // Adds a warning but does not touch blnResult, so a fund missing only its
                    // scheme reference still validates as true.
                    rlsBLLMessage.Add(new clsBLLMessage("Warning: Scheme reference may be required in any pension provider submissions", clsEnum.enmMessageType.Warning));
                }
                // Must be a provider for auto enrolment rates to be relevant
                if ((vdrPensionFund.lngFKBeneficiary == 0) && vdrPensionFund.blnDefaultAEPension == true)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Pension provider (beneficiary) should be supplied for auto enrolment schemes", clsEnum.enmMessageType.Critical));
                    blnResult = false;
                }
                // Check pension rates meet auto enrolment minimum if specified
                if (vdrPensionFund.blnDefaultAEPension == true)
                {
                    if (vdrPensionFund.blnNetPayArrangement == true)
                    {
                        // Example: employee 1.0 plus employer 1.0 totals 2.0 and passes, while 0.8
                        // plus 1.0 totals 1.8, which passes only without a net pay arrangement.
                        if ((vdrPensionFund.dblEePercentage + vdrPensionFund.dblErPercentage) < 2)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: Total contributions should be 2% or greater", clsEnum.enmMessageType.Critical));
                            blnResult = false;
                        }
                    }
                    else if (vdrPensionFund.blnNetPayArrangement == false)
                    {
                        // Reached only when there is no net pay arrangement, so the lower 1.8
                        // total applies: 0.8 plus 1.0 passes here, but 0.7 plus 1.0 fails.
                        if ((vdrPensionFund.dblEePercentage + vdrPensionFund.dblErPercentage) < 1.8)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: Total contributions should be 1.8% or greater", clsEnum.enmMessageType.Critical));
                            blnResult = false;
                        }
                    }
                    // Checked independently of the total. Employee 1.5 with employer 0.9 totals
                    // 2.4 and passes the total rule, but still fails here.
                    if (vdrPensionFund.dblErPercentage < 1)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Error: Employer contribution should be 1.0% or greater", clsEnum.enmMessageType.Critical));
                        blnResult = false;
                    }
                }

            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
