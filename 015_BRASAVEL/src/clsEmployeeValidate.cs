/*
 * Validates employee data and collects problems as Critical messages in a list the caller passes
 * by reference. ValidateEmployee checks both names first and only then the tax code and NI number,
 * through clsValidate. The ValidateNICode overloads route a code letter to a per-letter check, of
 * which only H exists, taking the values from a row or as separate arguments. ValidateNICodeH
 * builds at most one combined message, and each NI method decides its result from the whole list,
 * including messages added before the call.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using DORVAVO.Lists.Table;
using DORVAVO;

using static DORVAVO.Datasets.Standard.dstEmployee;


using System.Data;
using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsEmployeeValidate
    {
        /// <summary>
        /// Returns false when any check here fails; messages are appended and never cleared, and
        /// the result comes from this method's own flag, so entries already in the list do not
        /// affect it.
        /// </summary>
        public bool ValidateEmployee(tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            string strEmployeeName = "";
            clsValidate objClsValidate = new clsValidate();


            try
            {



                // Trim means a surname of only spaces counts as missing; the staff number, when
                // present, goes into the text so the row can be found.
                if (vdrEmployee.strSurname.Trim().Length == 0)
                {
                    if (vdrEmployee.strStaffNo.Trim().Length > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Surname must be supplied for Staff Number: " + vdrEmployee.strStaffNo
                            , clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Surname must be supplied."
                            , clsEnum.enmMessageType.Critical));
                    }
                    blnReturnValue = false;
                }



                // Same rule as the surname; both name checks run even if the first fails, so a row
                // missing both gets two messages.
                if (vdrEmployee.strForenames.Trim().Length == 0)
                {
                    if (vdrEmployee.strStaffNo.Trim().Length > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Forename must be supplied for Staff Number: " + vdrEmployee.strStaffNo
                        , clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Forename must be supplied."
                        , clsEnum.enmMessageType.Critical));
                    }
                    blnReturnValue = false;
                }





                // Tax code and NI number are checked only when both names are present, and the
                // later messages use the name built next.
                if (blnReturnValue == true)
                {
                    // Gives, for example, "Smith, Ann" for surname Smith and forenames Ann, passed
                    // as the second constructor argument of each later message.
                    strEmployeeName = vdrEmployee.strSurname + ", " + vdrEmployee.strForenames;

                    if (vdrEmployee.strCurTaxCode.Trim().Length == 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("", strEmployeeName
                                                            , "Tax code must be supplied."
                                                            , clsEnum.enmMessageType.Critical));
                        blnReturnValue = false;
                    }
                    else
                    {
                        // Substring(0, 4) of "2017-2018" yields "2017", the year value passed to
                        // ValidTaxCode.
                        if (objClsValidate.ValidTaxCode(vdrEmployee.strCurTaxCode, "2017-2018".Substring(0, 4)) == false)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("", strEmployeeName
                                    , vdrEmployee.strCurTaxCode + " is an invalid tax code for the tax year 2017-2018."
                                    , clsEnum.enmMessageType.Critical));
                            blnReturnValue = false;
                        }
                    }

                    // Runs whatever the tax code outcome, so one row can collect both a tax code
                    // and an NI message.
                    if (objClsValidate.IsValidNINumber(vdrEmployee.strNINumber) == false)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("", strEmployeeName
                                                            , "Invalid NI Number"
                                                            , clsEnum.enmMessageType.Critical));
                        blnReturnValue = false;
                    }
                }
            }
            catch (SqlException ex)
            {
                // Both catch blocks rethrow, so on an exception the caller gets the exception
                // rather than false.
                blnReturnValue = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }


        /// <summary>
        /// Takes the apprentice flag, apprenticeship end date and date of birth from the row and
        /// routes them as the overload below does.
        /// </summary>
        public bool ValidateNICode(string vstrNICodeLetter, tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Matching is exact and case-sensitive: "h", a null letter or any other letter
                // falls to default and adds nothing.
                switch (vstrNICodeLetter)
                {
                    case "H":
                        ValidateNICodeH(vdrEmployee.blnApprentice, vdrEmployee.dtmApprenticeshipEndDate, vdrEmployee.dtmDOB, ref rlsBLLMessage);
                        break;
                    default:

                        break;
                }

                if (rlsBLLMessage.Count > 0)
                {
                    // ValidateNICodeH's own return value is not used; the result is false when any
                    // Critical message is in the list, including ones added before this call.
                    if (rlsBLLMessage.Where(m => m.MessageType == clsEnum.enmMessageType.Critical).Count() > 0)
                    {
                        blnReturnValue = false;
                    }
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }



        /// <summary>
        /// Takes the three values directly instead of an employee row and routes them exactly as
        /// the row overload does.
        /// </summary>
        public bool ValidateNICode(string vstrNICodeLetter, bool vblnApprentice, DateTime vdtmApprenticeshipEndDate, DateTime vdtmDOB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                switch (vstrNICodeLetter)
                {
                    case "H":
                        ValidateNICodeH(vblnApprentice, vdtmApprenticeshipEndDate, vdtmDOB, ref rlsBLLMessage);
                        break;
                    default:

                        break;
                }

                if (rlsBLLMessage.Count > 0)
                {
                    if (rlsBLLMessage.Where(m => m.MessageType == clsEnum.enmMessageType.Critical).Count() > 0)
                    {
                        blnReturnValue = false;
                    }
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }



        /// <summary>
        /// Builds one message in strMessage: the apprentice text may be replaced by the end-date
        /// text and then extended by the age text, and a single Critical entry is added if anything
        /// failed.
        /// </summary>
        public bool ValidateNICodeH(bool vblnApprentice, DateTime vdtmApprenticeshipEndDate, DateTime vdtmDOB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            string strMessage = "";
            clsDate objClsDate = new clsDate();
            int intAge = 0;
            bool blnX = false;

            try
            {
                if (vblnApprentice == false)
                {
                    strMessage = "Employee must be an apprentice if NI code letter is H.";
                }


                // blnX marks a missing end date: either clsDate.IsDateTime rejects the date
                // written as yyyy/MM/dd, or the date is on or before
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE.
                if (clsDate.IsDateTime(vdtmApprenticeshipEndDate.ToString("yyyy/MM/dd")) == false)
                {
                    blnX = true;
                }
                else
                {
                    if (vdtmApprenticeshipEndDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        blnX = true;
                    }
                }

                if (blnX == true)
                {
                    // Example: a non-apprentice with no end date already has the apprentice text
                    // here, which is replaced by one message naming both conditions.
                    if (strMessage.Length > 0)
                    {
                        strMessage = "Employee must be an apprentice and have apprentice end date to have a H NI code.";
                    }
                    else
                    {
                        strMessage = "Employee must have an apprentice end date to have a H NI code.";
                    }
                }


                // intAge, still 0, is passed as the third argument and overwritten by Age's result
                // for the date of birth as of today.
                intAge = objClsDate.Age(vdtmDOB, System.DateTime.Today, intAge);
                // Ages of 25 and above fail. An employee aged exactly 25 fails.
                if (intAge >= 25)
                {
                    // Example: a non-apprentice aged 30 gets the apprentice text, a newline, then
                    // "Also employee must be under 25."
                    if (strMessage.Length > 0)
                    {
                        strMessage = strMessage + Environment.NewLine + "Also employee must be under 25.";
                    }
                    else
                    {
                        strMessage = "Employee must be under 25 to have a H NI code.";
                    }
                }

                if (strMessage.Length > 0)
                {
                    // At most one message per call, however many conditions fail.
                    rlsBLLMessage.Add(new clsBLLMessage("NI Code Validation", "clsEmployee.Validate Function ValidateNICodeH", strMessage, clsEnum.enmMessageType.Critical));
                }

                if (rlsBLLMessage.Count > 0)
                {
                    if (rlsBLLMessage.Where(m => m.MessageType == clsEnum.enmMessageType.Critical).Count() > 0)
                    {
                        blnReturnValue = false;
                    }
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
