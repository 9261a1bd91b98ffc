/*
 * Validates an employee paternity-leave row in two steps: a date-order test in ValidateActualDate,
 * then a week-length test against dates that clsEmployeeSPP.ReturnPaternityStartAndEndDates
 * derives from the notified leave start. The second step runs even if the first fails. Each
 * failure appends a Critical clsBLLMessage to the caller's list, and any failure makes the result
 * false.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace BRASAVEL
{
    public class clsEmployeeSPPValidate
    {
        public bool ValidateEmployeeSPP(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Create a new BLL object.
            clsEmployeeSPP EmployeeSPP = new clsEmployeeSPP();

            bool blnRowValidated = true;

            // ref arguments must be definitely assigned, so the four dates start at
            // dtm_DEFAULT_VALUE until ReturnPaternityStartAndEndDates fills them.
            DateTime dtmSPPStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmSPPEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmActualStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmActualEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                // A failure here only clears the flag, so one row can gather two messages from
                // this method.
                if (!ValidateActualDate(
                    vdrEmployeeSPP.dtmActualDate,
                    vdrEmployeeSPP.dtmNotifiedLeaveStart,
                    ref rlsBLLMessage))
                {
                    blnRowValidated = false;
                }

                // If the helper returns false, the week test is skipped and only the date-order
                // result counts.
                if (EmployeeSPP.ReturnPaternityStartAndEndDates(vdrEmployeeSPP.dtmNotifiedLeaveStart,
                        ref dtmSPPStartDate,
                        ref dtmSPPEndDate,
                        ref dtmActualStartDate,
                        ref dtmActualEndDate))
                {
                    if (vdrEmployeeSPP.dtmNotifiedLeaveStart != dtmSPPStartDate)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Paternity leave", "", "Must be either one or two full weeks.", clsEnum.enmMessageType.Critical));
                        blnRowValidated = false;
                    }
                    else if (vdrEmployeeSPP.dtmNotifiedLeaveEnd != dtmActualEndDate
                        & vdrEmployeeSPP.dtmNotifiedLeaveEnd != dtmSPPEndDate)
                    {
                        // Reached only when the start matched: the notified end must equal
                        // dtmActualEndDate or dtmSPPEndDate, and matching neither adds the
                        // message.
                        rlsBLLMessage.Add(new clsBLLMessage("Paternity leave", "", "Must be either one or two full weeks.", clsEnum.enmMessageType.Critical));
                        blnRowValidated = false;
                    }
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowValidated = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowValidated = false;
                throw vexGenException;
            }
            return blnRowValidated;
        }

        /// <summary>
        /// Adds one message and returns false when the statutory start falls before the actual
        /// date; a start at or below dtm_DEFAULT_VALUE is treated as unset and skipped.
        /// </summary>
        public bool ValidateActualDate(DateTime vdtmActualDate,
            DateTime vdtmStatutoryStartDate,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowValidated = true;

            try
            {
                // Example: an actual date on day 10 with a start on day 8 fails; a start on day 10
                // or later passes, because equal dates are allowed.
                if (vdtmStatutoryStartDate < vdtmActualDate
                    && vdtmStatutoryStartDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("Paternity leave start date", "",
                                                                                    "Must not be before actual birth date.",
                                                                                    clsEnum.enmMessageType.Critical));
                    blnRowValidated = false;
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowValidated = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowValidated = false;
                throw vexGenException;
            }
            return blnRowValidated;
        }
    }
}
