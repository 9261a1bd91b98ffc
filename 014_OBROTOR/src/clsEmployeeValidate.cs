/*
 * Checks employee data and reports each problem as a Critical message appended to the caller's
 * list, alongside a boolean result. ValidateEmployee requires surname and forenames, then, only
 * when both are present, a tax code that clsValidate accepts for the 2016 tax year. The two
 * ValidateNICode overloads take either the row or its separate values and send the letter "H" to
 * ValidateNICodeH, which tests apprenticeship, end date and age. Exceptions of any kind are
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using QPAYE1617;
using CyteFenDAL;
using DraleRix.Generic;


namespace OBROTOR
{
    public class clsEmployeeValidate
    {


        #region Public Procedures

        /// <summary>
        /// Surname and forename are both checked before returning, so a row missing both gets two
        /// messages; the tax code is checked only when both names pass, since its messages carry
        /// the name. The list is appended to, never cleared, and the result reflects only this
        /// method's own checks.
        /// </summary>
        public bool ValidateEmployee(dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            string strStaffNameDescription = "";

            try
            {
                //surname
                if (vdrEmployee.strSurname.Trim().Length == 0)
                {
                    // A non-blank staff number is added to the text as stored, e.g. "Surname must
                    // be supplied for Staff Number: 00123"; otherwise the generic wording is used.
                    if (vdrEmployee.strStaffNo.Trim().Length > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Surname must be supplied for Staff Number: " + vdrEmployee.strStaffNo, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Surname must be supplied.", clsEnum.enmMessageType.Critical));
                    }
                    blnReturn = false;
                }
                //forenames
                if (vdrEmployee.strForenames.Trim().Length == 0)
                {
                    if (vdrEmployee.strStaffNo.Trim().Length > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Forename must be supplied for Staff Number: " + vdrEmployee.strStaffNo, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Forename must be supplied.", clsEnum.enmMessageType.Critical));
                    }
                    blnReturn = false;
                }

                if (blnReturn == true) //if no problems with surname and forename
                {
                    // Example: surname "Smith" and forenames "Ann" give "Smith, Ann"; the parts
                    // are not trimmed here, unlike in the checks above.
                    strStaffNameDescription = vdrEmployee.strSurname + ", " + vdrEmployee.strForenames;

                    //tax code

                    if (vdrEmployee.strCurTaxCode.Trim().Length == 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("", strStaffNameDescription, "Tax code must be supplied.", clsEnum.enmMessageType.Critical));
                        blnReturn = false;
                    }
                    else
                    {
                        clsValidate bllValidate = new clsValidate();
                        // "2016-2017".Substring(0, 4) yields "2016", the year handed to
                        // ValidTaxCode, while the message below names the full span 2016-2017.
                        if (bllValidate.ValidTaxCode(vdrEmployee.strCurTaxCode, "2016-2017".Substring(0, 4)) == false)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("", strStaffNameDescription, vdrEmployee.strCurTaxCode + " is an invalid tax code for the tax year 2016-2017.", clsEnum.enmMessageType.Critical));
                            blnReturn = false;
                        }

                    }

                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns false whenever rlsBLLMessage holds any message after the switch, including
        /// messages already in the list on entry, so pass an empty list to get a result for this
        /// check alone. Only "H", matched case-sensitively, is checked; any other letter adds
        /// nothing.
        /// </summary>
        public bool ValidateNICode(string vstrNICodeLetter, dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {

                switch (vstrNICodeLetter)
                {
                    case ("H"):
                        ValidateNICodeH(vdrEmployee.blnApprentice, vdrEmployee.dtmApprenticeshipEndDate, vdrEmployee.dtmDOB, ref rlsBLLMessage);

                        break;

                }


                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same check as the row overload for callers holding the values separately, with the same
        /// rule that any message in the list, old or new, makes the result false.
        /// </summary>
        public bool ValidateNICode(string vstrNICodeLetter, bool vblnApprentice, DateTime vdtmApprenticeshipEndDate, DateTime vdtmDOB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {

                switch (vstrNICodeLetter)
                {
                    case ("H"):
                        ValidateNICodeH(vblnApprentice, vdtmApprenticeshipEndDate, vdtmDOB, ref rlsBLLMessage);

                        break;

                }
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Builds one combined message for an H code: the employee must be an apprentice, have an
        /// apprenticeship end date, and be under 25. It adds at most one Critical message.
        /// </summary>
        public bool ValidateNICodeH(bool vblnApprentice, DateTime vdtmApprenticeshipEndDate, DateTime vdtmDOB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            string strReturn = "";
            clsDate bllDate = new clsDate();
            int intAge = 0;
            // blnTodayTrue marks the end date as missing: either IsDateTime rejects its yyyy/MM/dd
            // text or the date is on or before the default column value.
            bool blnTodayTrue = false;

            try
            {
                if (vblnApprentice == false)
                {
                    strReturn = "Employee must be an apprentice if NI code letter is H.";
                }
                if (clsDate.IsDateTime(vdtmApprenticeshipEndDate.ToString("yyyy/MM/dd")) == false)
                {
                    //if error field date
                    blnTodayTrue = true;
                }
                else
                {
                    // A date not after dtm_DEFAULT_VALUE counts as no end date, so a column still
                    // holding its default value fails.
                    if (vdtmApprenticeshipEndDate <= DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        blnTodayTrue = true;
                    }
                }
                if (blnTodayTrue == true)
                {
                    // Merges with the apprentice failure into one sentence rather than adding a
                    // line; e.g. not an apprentice and no end date gives "Employee must be an
                    // apprentice and have apprentice end date to have a H NI code."
                    if (strReturn.Length > 0)
                    {
                        strReturn = "Employee must be an apprentice and have apprentice end date to have a H NI code.";
                    }
                    else
                    {
                        strReturn = "Employee must have an apprentice end date to have a H NI code.";
                    }
                }
                // Ages of 25 and above fail, as the "under 25" wording says.
                if (bllDate.Age(vdtmDOB, DateTime.Today, intAge) >= 25)
                {
                    // The age failure goes on a new line after any earlier text, e.g. a
                    // 30-year-old apprentice with no end date gets the end-date sentence, a line
                    // break, then "Also employee must be under 25." Age is measured against
                    // DateTime.Today, so the same row can pass now and fail after a birthday.
                    if (strReturn.Length > 0)
                    {
                        strReturn = strReturn + Environment.NewLine + "Also employee must be under 25.";
                    }
                    else
                    {
                        strReturn = "Employee must be under 25 to have a H NI code.";
                    }
                }
                if (strReturn.Length > 0)
                {
                    // Its first two arguments label the check and this method, unlike the messages
                    // in ValidateEmployee.
                    rlsBLLMessage.Add(new clsBLLMessage("NI Code Validation", "clsEmployee.Validate Function ValidateNICodeH", strReturn, clsEnum.enmMessageType.Critical));
                }

                // The result counts every message in the list, so messages added before this call
                // also make it return false.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        #endregion
    }

}
