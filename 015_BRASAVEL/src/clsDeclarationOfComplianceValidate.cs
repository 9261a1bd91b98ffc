/*
 * Checks a compliance declaration or redeclaration view row field by field. For each rule that
 * fails, it appends one message to the caller's list, which is passed by ref and only added to.
 * Both methods apply the same company, contact, scheme and beneficiary rules in the same order,
 * and the redeclaration method adds a re-enrolment date check at the end. Every rule runs even
 * after earlier failures, so one call can report many problems. Any failure, whether Warning or
 * Critical, makes the result false, and exceptions are rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Transactions;
using System.Collections.Generic;
using Microsoft.Win32;
using Microsoft.VisualBasic;

using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    public class clsDeclarationOfComplianceValidate
    {
        /// <summary>
        /// Returns true only when no rule fires. Each message carries a category ("Not Found" or
        /// "Format Error"), the label "Company: " plus the company name, the text, and a severity
        /// from clsEnum.enmMessageType. A blank company name yields a label of "Company: " followed
        /// by nothing.
        /// </summary>
        public bool ValidateDeclarationOfCompliance(DORVAVO.Datasets.Extended.dstxDeclarationOfCompliance.vwDeclarationOfComplianceRow vdrDeclarationOfCompliance, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsValid = true;

            // Each check below is a separate if, not an else-if chain. A row missing both the
            // forename and the postcode therefore gets a message for each.
            try
            {
                //
                // Validate company
                //
                if (vdrDeclarationOfCompliance.strCompanyName.Trim().Length == 0)
                {
                    // Trim makes a name of only spaces count as missing, e.g. "   " trims to
                    // length 0.
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Company name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The letter code gets three checks in a row. An empty code fails all three and
                // adds three Critical messages.
                if (vdrDeclarationOfCompliance.strMiraRexLetterCode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // StartsWith runs on the untrimmed code, so " 123456789" fails here even though it
                // is 10 characters long.
                if (!vdrDeclarationOfCompliance.strMiraRexLetterCode.StartsWith("1"))
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must start with 1", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // Length is also measured untrimmed. "1234567890" passes both format checks,
                // "123456789" fails only this one, and "1234567890 " with a trailing space fails
                // it too.
                if (vdrDeclarationOfCompliance.strMiraRexLetterCode.Length != 10)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Letter code must be 10 characters long", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The Companies House and VAT checks add Warning-type messages. A blank value
                // still makes the method return false.
                if (vdrDeclarationOfCompliance.strCompaniesHouseNumber.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Warning: Companies House number should be supplied if registered with Companies House", clsEnum.enmMessageType.Warning));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strVATNo.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Warning: VAT number should be supplied if available", clsEnum.enmMessageType.Warning));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
                {
                    // Employer details come from the primary contact fields. Each is required
                    // after trimming, so a value of only whitespace counts as missing.
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strPrimaryContactForenames.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer forename must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strPrimaryContactSurname.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer surname must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // Only the presence of the email is tested, so any non-blank text passes, whether
                // or not it holds an @.
                if (vdrDeclarationOfCompliance.strPrimaryContactWorkEmailAddress.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer email must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strPrimaryContactAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer address line 1 must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The postcode is checked for presence only, not format, so any non-blank text
                // such as "X" passes.
                if (vdrDeclarationOfCompliance.strPrimaryContactPostCode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer postcode must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The PAYE and scheme references are tested only for presence; their format is not
                // checked here.
                if (vdrDeclarationOfCompliance.strPAYERef.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: PAYE Reference must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strSchemeRef.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Employer Pension Scheme Reference must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strBeneficiary.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strBeneficiaryAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary address line 1 must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrDeclarationOfCompliance.strBeneficiaryPostcode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Beneficiary postcode must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The pension fund name is required whatever the beneficiary is, unlike the
                // registry number below.
                if (vdrDeclarationOfCompliance.strPensionFundName.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Pension fund name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // The registry number is required only when the lowercased beneficiary name does
                // not contain "nest". For example, "NEST" lowercases to a match and skips this
                // check, and so does any name holding those four letters in a row. A blank
                // beneficiary does not match, so a blank beneficiary with a blank registry number
                // gets both messages.
                if (vdrDeclarationOfCompliance.strPensionSchemeRegistryNumber.Trim().Length == 0 && !(vdrDeclarationOfCompliance.strBeneficiary.ToLower().Contains("nest")))
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrDeclarationOfCompliance.strCompanyName, "Error: Pension Scheme Registry Number must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }
            }
            catch (SqlException exdSQL)
            {
                // The exception is rethrown, so the caller sees it instead of a return value.
                // Messages added before the failure stay in the list.
                blnIsValid = false;
                throw exdSQL;
            }
            catch (Exception exdEx)
            {
                // Other exceptions, such as a NullReferenceException from Trim on a null field,
                // take this path and are rethrown as well.
                blnIsValid = false;
                throw exdEx;
            }
            // The bool alone cannot tell a warnings-only result from a critical one; the message
            // types in the list carry that difference.
            return blnIsValid;
        }

        /// <summary>
        /// Runs the same field rules as ValidateDeclarationOfCompliance on the redeclaration row,
        /// then checks the re-enrolment date. A change to a shared rule has to be made in both
        /// methods to keep their results alike.
        /// </summary>
        public bool ValidateRedeclarationOfCompliance(DORVAVO.Datasets.Extended.dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceRow vdrRedeclarationOfCompliance, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsValid = true;

            try
            {
                //
                // Validate company
                //
                if (vdrRedeclarationOfCompliance.strCompanyName.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Company name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strMiraRexLetterCode.Trim().Length == 0)
                {
                    // As in the declaration check, an empty letter code also fails the
                    // starts-with-1 and length tests below.
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Letter code must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (!vdrRedeclarationOfCompliance.strMiraRexLetterCode.StartsWith("1"))
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Letter code must start with 1", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strMiraRexLetterCode.Length != 10)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Format Error", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Letter code must be 10 characters long", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // Warning messages here also set the result to false, as in the declaration
                // method.
                if (vdrRedeclarationOfCompliance.strCompaniesHouseNumber.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Warning: Companies House number should be supplied if registered with Companies House", clsEnum.enmMessageType.Warning));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strVATNo.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Warning: VAT number should be supplied if available", clsEnum.enmMessageType.Warning));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactTitle.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer title must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactForenames.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer forename must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactSurname.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer surname must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactWorkEmailAddress.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer email must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer address line 1 must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPrimaryContactPostCode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer postcode must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // From here to the pension fund name, the checks match the declaration method one
                // for one.
                if (vdrRedeclarationOfCompliance.strPAYERef.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: PAYE Reference must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strSchemeRef.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Employer Pension Scheme Reference must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strBeneficiary.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Beneficiary name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strBeneficiaryAddress1.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Beneficiary address line 1 must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strBeneficiaryPostcode.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Beneficiary postcode must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                if (vdrRedeclarationOfCompliance.strPensionFundName.Trim().Length == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Pension fund name must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                // This is the same "nest" exemption as in the declaration method: the registry
                // number may be blank when the lowercased beneficiary contains that text.
                if (vdrRedeclarationOfCompliance.strPensionSchemeRegistryNumber.Trim().Length == 0 && !(vdrRedeclarationOfCompliance.strBeneficiary.ToLower().Contains("nest")))
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Pension Scheme Registry Number must be supplied", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }

                //
                // Validate re-enrolment date
                // 
                if (vdrRedeclarationOfCompliance.dtmReEnrolmentDate < vdrRedeclarationOfCompliance.dtmThreeYearAnniversary.AddMonths(-3))
                {
                    // The reported window runs from the three-year anniversary minus three months
                    // to plus three months, but only the lower bound is tested. A re-enrolment
                    // date before anniversary minus three months adds a Critical message. A date
                    // equal to that bound passes, because the test is strict, and so does a date
                    // after the upper bound. AddMonths keeps the day of month, or clamps it to the
                    // last day of a shorter month. ToShortDateString formats both ends in the
                    // current culture.
                    rlsBLLMessage.Add(new clsBLLMessage("Not Found", "Company: " + vdrRedeclarationOfCompliance.strCompanyName, "Error: Re-enrolment has not yet been selected for the period " + vdrRedeclarationOfCompliance.dtmThreeYearAnniversary.AddMonths(-3).ToShortDateString() + " to " + vdrRedeclarationOfCompliance.dtmThreeYearAnniversary.AddMonths(3).ToShortDateString() + ". All statistics on workers at re-enrolment date will not be populated.", clsEnum.enmMessageType.Critical));
                    blnIsValid = false;
                }
            }
            catch (SqlException exdSQL)
            {
                // As in the declaration method, exceptions are rethrown, and any messages added
                // before the failure stay in the list.
                blnIsValid = false;
                throw exdSQL;
            }
            catch (Exception exdEx)
            {
                blnIsValid = false;
                throw exdEx;
            }
            // True only if none of the rules above, including the date check, added a message.
            return blnIsValid;
        }
    }
}
