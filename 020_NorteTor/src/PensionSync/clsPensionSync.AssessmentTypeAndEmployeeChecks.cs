/*
 * Works out, for each row of the PAPDIS view, what a pension sync submission carries: whether an
 * assessment code and event code are sent, the contribution amounts and percentages, and any exit
 * or opt-out details. GetPayReferencePeriodOfSubmission has to run first, because it passes the
 * class fields dtmPRPStart, dtmPRPEnd and dtmPayslipDate by ref to the lookups that fill them.
 * PopulateAssessmentType, GetExitType and the Is... period checks then compare row dates against
 * those same fields. Results go back through ref parameters and return values, validation failures
 * are added to the caller's message list, and caught exceptions are rethrown to the caller.
 */
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using static DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields;
using static DORVAVO.Datasets.Extended.dstxPapdis;
using DORVAVO.Datasets.Standard;
using static DORVAVO.Datasets.Standard.dstAutoEnrolHistory;
using static DORVAVO.Datasets.Standard.dstEmployee;
using static DORVAVO.Datasets.Standard.dstPay;
using static DORVAVO.Datasets.Standard.dstPayPensionFund;
using NorteTor.PAPDIS;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Generic.Constants;
using GalneRen.Generic.Enums;
using GalneRen.Payroll;
using GalneRen.Pensions.EnumConversion;
using GalneRen.Pensions.Enums;
using System;
using System.Collections.Generic;
using clsEnum = BRASAVEL.clsEnum;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace NorteTor.PensionSync
{
    public partial class clsPensionSync
    {
        /// <summary>
        /// Populate paramters for the assessment type.
        /// </summary>
        private bool PopulateAssessmentType(vwPapdisRow vdrPapdis, PensionSyncDestination venmPensionsyncDestination, ref AssessmentType robjAssessmentType, ref tblAutoEnrolHistoryRow rdrAEHistory, ref List<clsBLLMessage> rlsBLLError)
        {
            // Stays true on every path except one: the employee has no auto enrolment history, was
            // paid this tax year, and the period is not before the staging date; a rethrown
            // exception also ends the call.
            bool blnResult = true;
            clsBLLMessage objBLLMessageCommon;
            clsPAPDIS objPAPDIS = new clsPAPDIS();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            try
            {
                // The assessment code is always taken from the PAPDIS row; the branches below only
                // decide whether it is flagged as specified and what event code goes with it.
                robjAssessmentType.AssessmentCode = objPAPDIS.GetPapdisAssessmentCode(vdrPapdis);

                // A false return means no history row was found, and rdrAEHistory is then not
                // read; a true return fills rdrAEHistory, and later branches depend on its
                // lngAutoEnrolType.
                if (!objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeBeforeDate(vdrPapdis.lngPKEmployee, dtmPRPEnd, ref rdrAEHistory))
                {
                    // With no history, an employee whose last pay status is None gets the
                    // status-only event straight away; only paid employees go on to the staging
                    // date test.
                    if (IsEmployeePaidInThisTaxYear(vdrPapdis.lngPKEmployee))
                    {
                        // A period before the staging date explains the missing history, so the
                        // assessment code is left out and only the status event is sent.
                        if (IsTaxPeriodBeforeStagingDate(vdrPapdis.dtmPRPEndDate, dtmCompanyStagingDate))
                        {
                            // Per the xxxSpecified convention seen in the XML types, false leaves
                            // AssessmentCode out of the output even though it was set above.
                            robjAssessmentType.AssessmentCodeSpecified = false;
                            robjAssessmentType.EventCodeSpecified = true;
                            robjAssessmentType.EventCode = (int)PensionSyncEventCodeResponse.Status;
                        }
                        else
                        {
                            // A paid employee with no history on or after staging cannot be
                            // assessed; the message names the employee and the caller gets false
                            // with no event code set.
                            blnResult = false;
                            objBLLMessageCommon = new clsBLLMessage("Not Found", "Employee: " + vdrPapdis.strSurname + ", " + vdrPapdis.strForenames, "Auto Enrolment history not found for employee (" + vdrPapdis.strSurname + ", " + vdrPapdis.strForenames + "). Please contact TALMEVIK Support (01632 960000)", clsEnum.enmMessageType.Error);
                            rlsBLLError.Add(objBLLMessageCommon);
                        }
                    }
                    else
                    {
                        robjAssessmentType.AssessmentCodeSpecified = false;
                        robjAssessmentType.EventCodeSpecified = true;
                        robjAssessmentType.EventCode = (int)PensionSyncEventCodeResponse.Status;
                    }
                }
                else
                {
                    // A row with no pay record (lngPKPay 0) or whose latest history is
                    // TerminatedMember sends the assessment code only if it is a leaver not yet
                    // submitted to this destination.
                    if (vdrPapdis.lngPKPay == 0 || rdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.TerminatedMember)
                    {
                        if (IsLeaverWhoHasNotBeenSubmittedToPensionSync(venmPensionsyncDestination, vdrPapdis.dtmLeaveDate, vdrPapdis.blnLeaverSubmittedToPensionSync))
                        {
                            robjAssessmentType.AssessmentCodeSpecified = true;
                        }
                        else
                        {
                            robjAssessmentType.AssessmentCodeSpecified = false;
                        }
                    }
                    else
                    {
                        // For an opted-out employee the opt-out date is taken from dtmTypeDate
                        // when it is later than the default column value, otherwise from
                        // dtmJobholderOptOut.
                        if (rdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment)
                        {
                            DateTime dtmOptOutDate = new DateTime();

                            if (vdrPapdis.dtmTypeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                dtmOptOutDate = vdrPapdis.dtmTypeDate;
                            }
                            else
                            {
                                dtmOptOutDate = vdrPapdis.dtmJobholderOptOut;
                            }

                            // Opt-outs received through the API skip the date checks entirely and
                            // are handed to SetToBlankZero.
                            if (vdrPapdis.lngOptOutViaAPI == 1)
                            {
                                this.SetToBlankZero(ref robjAssessmentType);
                            }
                            else
                            {
                                // An opt-out on or after the period start still belongs to this
                                // period, so the code is sent; an earlier opt-out was dealt with
                                // before and the code is left out.
                                if (dtmPRPStart <= dtmOptOutDate)
                                {
                                    if (venmPensionsyncDestination == PensionSyncDestination.NEST || venmPensionsyncDestination == PensionSyncDestination.Scottish_Widows)
                                    {
                                        // For these two destinations, the assessment code is
                                        // cleared only when both member and employer contributions
                                        // are zero or negative; any positive contribution keeps
                                        // it.
                                        if (vdrPapdis.dblMPEE <= 0 && vdrPapdis.dblMPER <= 0)
                                        {
                                            robjAssessmentType.AssessmentCodeSpecified = false;
                                            robjAssessmentType.EventCodeSpecified = true;
                                            robjAssessmentType.EventCode = (int)PensionSyncEventCodeResponse.Status;
                                        }
                                        else
                                        {
                                            robjAssessmentType.AssessmentCodeSpecified = true;
                                        }
                                    }
                                    else
                                    {
                                        robjAssessmentType.AssessmentCodeSpecified = true;
                                    }
                                }
                                else
                                {
                                    robjAssessmentType.AssessmentCodeSpecified = false;
                                }
                            }
                        }
                        else if (rdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.PostponementApplied)
                        {
                            // A postponement keeps the code only when a pension end date is
                            // actually set (later than the default value) and falls on or after
                            // the period start.
                            if (dtmPRPStart <= vdrPapdis.dtmPensionEndDate && vdrPapdis.dtmPensionEndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                robjAssessmentType.AssessmentCodeSpecified = true;
                            }
                            else
                            {
                                robjAssessmentType.AssessmentCodeSpecified = false;
                            }
                        }
                        else
                        {
                            // Every other history activity sends the assessment code.
                            robjAssessmentType.AssessmentCodeSpecified = true;
                        }
                    }

                    // Runs after every branch that has history, so the event code here replaces
                    // any value set inside those branches.
                    robjAssessmentType.EventCode = objPAPDIS.GetPapdisEventCode(vdrPapdis);

                    // Example: AssessmentCode Enrolled_worker with event Input and the code
                    // flagged as specified gives State_input; if the code is not specified, Input
                    // stays.
                    if (robjAssessmentType.AssessmentCode == (int)PensionSyncAssessmentCodeSend.Enrolled_worker && robjAssessmentType.EventCode == (int)PensionSyncEventCodeResponse.Input && robjAssessmentType.AssessmentCodeSpecified)
                    {
                        robjAssessmentType.EventCode = (int)PensionSyncEventCodeResponse.State_input;
                    }

                    // Once a history row exists, the event code is always sent.
                    robjAssessmentType.EventCodeSpecified = true;
                }
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Returns false when the employee row is not found or its lngLastPayStatus is None, and
        /// true for any other status.
        /// </summary>
        private bool IsEmployeePaidInThisTaxYear(int vintPKEmployee)
        {
            bool blnResult = false;
            clsEmployee objEmployee = new clsEmployee();
            tblEmployeeDataTable dtEmployee = new tblEmployeeDataTable();

            try
            {
                if (objEmployee.GetEmployeeRow(vintPKEmployee, ref dtEmployee))
                {
                    // Reads the first row only, relying on GetEmployeeRow returning true only when
                    // it filled the table.
                    if (dtEmployee[0].lngLastPayStatus == (int)GalneRen.Payroll.Enums.PayStatus.None)
                    {
                        blnResult = false;
                    }
                    else
                    {
                        blnResult = true;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Decides whether the reporting period ends before the company staging date, with a
        /// fallback for rows that carry no period end.
        /// </summary>
        private bool IsTaxPeriodBeforeStagingDate(DateTime vdtmPRPEndDate, DateTime vdtmStagingDate)
        {
            bool blnResult = false;

            try
            {
                // An end date at or below the default column value counts as unset, so the start
                // of the tax year is compared with the staging date instead.
                if (vdtmPRPEndDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (clsConstTaxYear.clsDates.dtmTaxYearStart < vdtmStagingDate)
                    {
                        blnResult = true;
                    }
                    else
                    {
                        blnResult = false;
                    }
                }
                else
                {
                    // The comparison is strict: an end date one day before staging gives true, and
                    // an end date equal to staging leaves false.
                    if (vdtmPRPEndDate < vdtmStagingDate)
                    {
                        blnResult = true;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Picks the date an auto enrolment event is reported with, chosen by the activity type of
        /// the history row.
        /// </summary>
        private DateTime GetEventDate(tblAutoEnrolHistoryRow vdrAEHistory, vwPapdisRow vdrPapdis)
        {
            DateTime dtmResult = new DateTime();

            try
            {
                if (vdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled)
                {
                    // For auto enrolment, the latest of join date, duty start and history type
                    // date wins; for example, join earlier than duty start and duty start later
                    // than the type date gives dtmDutyStart.
                    if (vdrPapdis.dtmJoinDate > vdrPapdis.dtmDutyStart)
                    {
                        if (vdrPapdis.dtmJoinDate > vdrAEHistory.dtmTypeDate)
                        {
                            dtmResult = vdrPapdis.dtmJoinDate;
                        }
                        else
                        {
                            dtmResult = vdrAEHistory.dtmTypeDate;
                        }
                    }
                    else
                    {
                        if (vdrPapdis.dtmDutyStart > vdrAEHistory.dtmTypeDate)
                        {
                            dtmResult = vdrPapdis.dtmDutyStart;
                        }
                        else
                        {
                            dtmResult = vdrAEHistory.dtmTypeDate;
                        }
                    }
                }
                else if (vdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn)
                {
                    // Enrolment after opt-in takes the date from the PAPDIS row, not from the
                    // history row.
                    dtmResult = vdrPapdis.dtmTypeDate;
                }
                else if (vdrAEHistory.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn)
                {
                    dtmResult = vdrAEHistory.dtmTypeDate;
                }
                else
                {
                    // Every other activity uses the history row's own type date.
                    dtmResult = vdrAEHistory.dtmTypeDate;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return dtmResult;
        }

        /// <summary>
        /// Builds the contribution block for one row; vintCurrentTaxWM is a value parameter, so the
        /// adjustment below affects only this call.
        /// </summary>
        private ContributionType GetContributionType(vwPapdisRow vdrPapdis, PensionSyncDestination venmPensionsyncDestination, int vintCurrentTaxWM, int vintFKLUPayFrequency)
        {
            string strPayFrequency = "";
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            ContributionType objContribution = new ContributionType();

            try
            {
                if (venmPensionsyncDestination == PensionSyncDestination.NEST || venmPensionsyncDestination == PensionSyncDestination.Scottish_Widows)
                {
                    // If the description lookup fills nothing, strPayFrequency stays empty and no
                    // adjustment is made.
                    objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vintFKLUPayFrequency);

                    if (strPayFrequency == "4-weekly")
                    {
                        // Example: a current period of 10 becomes 7, so a row with lngTaxWM 8 no
                        // longer counts as older and keeps its real amounts.
                        vintCurrentTaxWM = vintCurrentTaxWM - 3;
                    }
                }

                // Rows from an earlier tax period than the current one report all zeros; for
                // example, lngTaxWM 5 against a current 6 is zeroed.
                if (vdrPapdis.lngTaxWM < vintCurrentTaxWM)
                {
                    this.SetContributionsToZero(ref objContribution);
                }
                else if (vdrPapdis.lngOptOutViaAPI == 1)
                {
                    // API opt-outs also report zero contributions, matching the SetToBlankZero
                    // handling of their assessment.
                    this.SetContributionsToZero(ref objContribution);
                }
                else
                {
                    // Amounts are clamped at zero (a negative employer amount such as -12.50 is
                    // sent as 0), while the percentages below are copied without clamping.
                    if (vdrPapdis.dblMPER > 0)
                    {
                        objContribution.EmployerContributionsAmount = Convert.ToDecimal(vdrPapdis.dblMPER);
                    }
                    else
                    {
                        objContribution.EmployerContributionsAmount = Convert.ToDecimal(0);
                    }

                    objContribution.EmployerContributionsPercent = Convert.ToDecimal(vdrPapdis.dblErPercent);

                    if (vdrPapdis.dblMPEE > 0)
                    {
                        objContribution.EmployeeContributionsAmount = Convert.ToDecimal(vdrPapdis.dblMPEE);
                    }
                    else
                    {
                        objContribution.EmployeeContributionsAmount = Convert.ToDecimal(0);
                    }

                    objContribution.EmployeeContributionsPercent = Convert.ToDecimal(vdrPapdis.dblEePercent);

                    if (vdrPapdis.dblEmpAVCValue > 0)
                    {
                        objContribution.AdditionalVoluntaryContributionsAmount = Convert.ToDecimal(vdrPapdis.dblEmpAVCValue);
                    }
                    else
                    {
                        objContribution.AdditionalVoluntaryContributionsAmount = Convert.ToDecimal(0);
                    }

                    objContribution.AdditionalVoluntaryContributionsPercent = Convert.ToDecimal(vdrPapdis.dblEEPerAVCValue);

                    // The salary exchange flag is sent on this path only; the zeroed paths leave
                    // it unset.
                    objContribution.SalarySacrificeIndicator = vdrPapdis.blnSalaryExchange;
                    objContribution.SalarySacrificeIndicatorSpecified = true;

                    if (venmPensionsyncDestination == PensionSyncDestination.NEST || venmPensionsyncDestination == PensionSyncDestination.Scottish_Widows)
                    {
                        objContribution.EmployerContributionsPercentSpecified = false;
                        objContribution.EmployeeContributionsPercentSpecified = false;
                        objContribution.AdditionalVoluntaryContributionsPercentSpecified = false;
                    }
                }

                // These run on every path, including the zeroed ones, so all six amount and
                // percent values are flagged as specified even when they are zero.
                objContribution.EmployerContributionsAmountSpecified = true;
                objContribution.EmployerContributionsPercentSpecified = true;
                objContribution.EmployeeContributionsAmountSpecified = true;
                objContribution.EmployeeContributionsPercentSpecified = true;
                objContribution.AdditionalVoluntaryContributionsAmountSpecified = true;
                objContribution.AdditionalVoluntaryContributionsPercentSpecified = true;
            }
            catch (Exception e)
            {
                throw e;
            }

            return objContribution;
        }

        /// <summary>
        /// Zeros the six values but leaves every Specified flag alone; GetContributionType sets
        /// those after calling it.
        /// </summary>
        private void SetContributionsToZero(ref ContributionType robjContributionType)
        {
            robjContributionType.EmployerContributionsAmount = Convert.ToDecimal(0);
            robjContributionType.EmployerContributionsPercent = Convert.ToDecimal(0);
            robjContributionType.EmployeeContributionsAmount = Convert.ToDecimal(0);
            robjContributionType.EmployeeContributionsPercent = Convert.ToDecimal(0);
            robjContributionType.AdditionalVoluntaryContributionsAmount = Convert.ToDecimal(0);
            robjContributionType.AdditionalVoluntaryContributionsPercent = Convert.ToDecimal(0);
        }

        /// <summary>
        /// Fills the exit block from PAPDIS exit details when present, otherwise fills the opt-out
        /// fields when the opt-out falls in this period.
        /// </summary>
        private ExitType GetExitType(vwPapdisRow vdrPapdis, int vintTaxWMOfFileBeingSubmitted, PensionSyncDestination venmPensionsyncDestination)
        {
            ExitType objExitType = new ExitType();
            clsPAPDIS objPapdis = new clsPAPDIS();
            clsEmployee objEmployee = new clsEmployee();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            DateTime dtmExitDate = new DateTime();
            int intExitReasonCode = 0;
            clsPay objPay = new clsPay();

            try
            {
                if (objPapdis.GetPapdisExitInformation(vdrPapdis, ref dtmExitDate, ref intExitReasonCode))
                {
                    // Because of the short-circuit, the scheme-ceasing check, with its own pay
                    // pension fund query, runs only when the leave date test fails.
                    if (IsEmployeeLeaveDateInTheCurrentPeriod(vdrPapdis, vintTaxWMOfFileBeingSubmitted) || IsEmployeeCeasingSchemeInThisPeriod(vdrPapdis, vintTaxWMOfFileBeingSubmitted))
                    {
                        // For the one beneficiary type tested by name, an exit date after the
                        // period end is reported as the period end.
                        if (dtmExitDate > dtmPRPEnd && vdrPapdis.strBeneficiaryType == "Legal & General")
                        {
                            objExitType.ExitDate = dtmPRPEnd;
                        }
                        else
                        {
                            objExitType.ExitDate = dtmExitDate;
                        }

                        objExitType.ExitDateSpecified = true;
                        objExitType.ExitReasonCode = intExitReasonCode;
                        objExitType.ExitReasonCodeSpecified = true;
                    }
                    else if (venmPensionsyncDestination == PensionSyncDestination.NEST || venmPensionsyncDestination == PensionSyncDestination.Scottish_Widows)
                    {
                        // For these two destinations, a leaver whose leave date is not reported in
                        // this period can still be sent with its exit reason.
                        if (IsEmployeeLeaverWhoProviderRequiresLateNotification(vdrPapdis))
                        {
                            // Example: a leave date before the period start is reported as
                            // dtmPRPStart, so the exit date never falls before the period being
                            // submitted.
                            if (vdrPapdis.dtmLeaveDate < dtmPRPStart)
                            {
                                objExitType.ExitDate = dtmPRPStart;
                            }
                            else
                            {
                                objExitType.ExitDate = vdrPapdis.dtmLeaveDate;
                            }

                            objExitType.ExitDateSpecified = true;
                            objExitType.ExitReasonCode = intExitReasonCode;
                            objExitType.ExitReasonCodeSpecified = true;
                        }
                        else
                        {
                            objExitType.ExitDateSpecified = false;
                            objExitType.ExitReasonCodeSpecified = false;
                        }
                    }
                    else
                    {
                        objExitType.ExitDateSpecified = false;
                        objExitType.ExitReasonCodeSpecified = false;
                    }
                }
                else
                {
                    // With no exit details, only an opt-out whose date lies within the row's own
                    // period dates fills the opt-out fields.
                    if (IsEmployeeOptOutInThisPeriod(vdrPapdis))
                    {
                        // Only the NEST destination gets a blank opt-out; every other destination,
                        // Scottish_Widows included, gets the jobholder opt-out date and reference.
                        if (!(venmPensionsyncDestination == PensionSyncDestination.NEST))
                        {
                            objExitType.AEOptOutDate = vdrPapdis.dtmJobholderOptOut;
                            objExitType.AEOptOutDateSpecified = true;
                            objExitType.AEOptOutReference = vdrPapdis.strOptoutRef;
                        }
                        else
                        {
                            objExitType.AEOptOutDateSpecified = false;
                            objExitType.AEOptOutReference = "";
                        }
                    }
                    else
                    {
                        objExitType.ExitDateSpecified = false;
                        objExitType.ExitReasonCodeSpecified = false;
                        objExitType.AEOptOutDateSpecified = false;
                        objExitType.AEOptOutReference = "";
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return objExitType;
        }

        /// <summary>
        /// Returns false on an empty table and leaves the period fields untouched; otherwise the
        /// first row supplies the pay frequency, company and period settings for the whole
        /// submission.
        /// </summary>
        private bool GetPayReferencePeriodOfSubmission(vwPapdisDataTable vdtPapdis, int vintTaxWMOfFileBeingSubmitted, int vintPKLUPayFrequency, PensionSyncDestination venmPensionsyncDestination)
        {
            bool blnResult = true;
            string strPayFrequency = "";
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPay objPay = new clsPay();
            DateTime dtmPayPeriodStart = new DateTime();
            DateTime dtmPayPeriodEnd = new DateTime();
            clsPensionFund objPensionFund = new clsPensionFund();
            vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequency = new vwLUPayFrequencyKeyFieldsDataTable();

            try
            {
                if (vdtPapdis.Rows.Count > 0)
                {
                    // NEST submissions for weekly or 2-weekly rows work out their period as if the
                    // frequency were 4-weekly.
                    if (venmPensionsyncDestination == PensionSyncDestination.NEST && (vdtPapdis[0].strPayFrequency == "Weekly" || vdtPapdis[0].strPayFrequency == "2-weekly"))
                    {
                        // Indexes the first lookup row, so a "4-weekly" entry is expected to exist
                        // in the frequency table.
                        objLUPayFrequency.GetPKFromDescription(ref dtLUPayFrequency, "4-weekly");
                        objPay.GetStartAndEndOfTaxPeriod(vintTaxWMOfFileBeingSubmitted, "4-weekly", ref dtmPayPeriodStart, ref dtmPayPeriodEnd);
                        // Fills the class field dtmPayslipDate, which the next call uses as its
                        // reference date.
                        objPay.GetPayslipDateFromPayPeriod("4-weekly", vintTaxWMOfFileBeingSubmitted, vdtPapdis[0].lngPKCompany, ref dtmPayslipDate);
                        // This path passes the row's own lngTaxWM as the tax period, whereas the
                        // path below passes the period of the file being submitted.
                        objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, dtLUPayFrequency[0].lngPKLUPayFrequency, vdtPapdis[0].lngTaxWM, -1, vdtPapdis[0].lngenmPRPDefinition, (PayPeriodPRPType)vdtPapdis[0].lngenmPayPeriodPRPType, vdtPapdis[0].lngPKCompany);
                    }
                    else
                    {
                        objPay.GetStartAndEndOfTaxPeriod(vintTaxWMOfFileBeingSubmitted, vdtPapdis[0].strPayFrequency, ref dtmPayPeriodStart, ref dtmPayPeriodEnd);
                        objPay.GetPayslipDateFromPayPeriod(vdtPapdis[0].strPayFrequency, vintTaxWMOfFileBeingSubmitted, vdtPapdis[0].lngPKCompany, ref dtmPayslipDate);
                        objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vdtPapdis[0].lngPKLUPayFrequency, vintTaxWMOfFileBeingSubmitted, -1, vdtPapdis[0].lngenmPRPDefinition, (PayPeriodPRPType)vdtPapdis[0].lngenmPayPeriodPRPType, vdtPapdis[0].lngPKCompany);
                    }
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// True when the leave date lies within dtmPRPStart..dtmPRPEnd, both ends included.
        /// </summary>
        private bool IsEmployeeLeaveDateInTheCurrentPeriod(vwPapdisRow vdrPapdis, int vintTaxWM)
        {
            bool blnResult = false;
            clsPay objPay = new clsPay();
            tblPayDataTable dtPay = new tblPayDataTable();

            try
            {
                if (vdrPapdis.dtmLeaveDate <= dtmPRPEnd && vdrPapdis.dtmLeaveDate >= dtmPRPStart)
                {
                    blnResult = true;
                }
                else
                {
                    // For the one beneficiary type tested by name, a leave date after the period
                    // end still counts when the employee has no pay rows after vintTaxWM for this
                    // frequency.
                    if (vdrPapdis.strBeneficiaryType == "Legal & General")
                    {
                        if (vdrPapdis.dtmLeaveDate > dtmPRPEnd)
                        {
                            // A failed lookup is treated the same as finding no later pay, so the
                            // result is true.
                            if (objPay.GetRowsByFKEmployeeAfterTaxPeriod(vdrPapdis.lngPKEmployee, vdrPapdis.lngPKLUPayFrequency, vintTaxWM, ref dtPay))
                            {
                                if (dtPay.Rows.Count > 0)
                                {
                                    blnResult = false;
                                }
                                else
                                {
                                    blnResult = true;
                                }
                            }
                            else
                            {
                                blnResult = true;
                            }
                        }
                        else
                        {
                            blnResult = false;
                        }
                    }
                    else
                    {
                        blnResult = false;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// True only when the leave date is set (later than the default value) and not after the
        /// period end, including leave dates before the period start, which GetExitType moves up to
        /// the start.
        /// </summary>
        private bool IsEmployeeLeaverWhoProviderRequiresLateNotification(vwPapdisRow vdrPapdis)
        {
            bool blnResult = false;

            try
            {
                if (vdrPapdis.dtmLeaveDate > dtmPRPEnd)
                {
                    blnResult = false;
                }
                else
                {
                    if (vdrPapdis.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        blnResult = true;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Same pattern as the leave date check but uses the pension end date and pay pension fund
        /// rows, and applies to every beneficiary type.
        /// </summary>
        private bool IsEmployeeCeasingSchemeInThisPeriod(vwPapdisRow vdrPapdis, int vintTaxWM)
        {
            bool blnResult = false;
            clsPayPensionFund objPayPensionFund = new clsPayPensionFund();
            tblPayPensionFundDataTable dtPayPensionFund = new tblPayPensionFundDataTable();

            try
            {
                if (vdrPapdis.dtmPensionEndDate <= dtmPRPEnd && vdrPapdis.dtmPensionEndDate >= dtmPRPStart)
                {
                    blnResult = true;
                }
                else
                {
                    // A pension end date after the period still ends scheme membership here when
                    // no pay pension fund rows exist after vintTaxWM, or when the lookup fails.
                    if (vdrPapdis.dtmPensionEndDate > dtmPRPEnd)
                    {
                        if (objPayPensionFund.GetRowsByFKEmployeeAfterTaxPeriod(vdrPapdis.lngPKEmployee, vdrPapdis.lngPKLUPayFrequency, vintTaxWM, ref dtPayPensionFund))
                        {
                            if (dtPayPensionFund.Rows.Count > 0)
                            {
                                blnResult = false;
                            }
                            else
                            {
                                blnResult = true;
                            }
                        }
                        else
                        {
                            blnResult = true;
                        }
                    }
                    else
                    {
                        blnResult = false;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Uses the row's own dtmPRPStartDate and dtmPRPEndDate rather than the class period
        /// fields, both ends included, and requires the row's own type to be an opt-out.
        /// </summary>
        private bool IsEmployeeOptOutInThisPeriod(vwPapdisRow vdrPapdis)
        {
            bool blnResult = false;

            try
            {
                if (vdrPapdis.dtmTypeDate >= vdrPapdis.dtmPRPStartDate & vdrPapdis.dtmTypeDate <= vdrPapdis.dtmPRPEndDate && vdrPapdis.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment)
                {
                    blnResult = true;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Converts an address line to title case: each word is lowercased, then its first letter
        /// is capitalised.
        /// </summary>
        private string ParseAddressLine(string vstrAddressLine)
        {
            string strResult = "";

            // Expects a non-null string; an empty string returns empty.
            if (vstrAddressLine.Length > 0)
            {
                // Splitting on single spaces yields empty pieces for repeated spaces; these are
                // skipped, so "  HIGH   street" becomes "High Street".
                string[] strWordArray = vstrAddressLine.ToLower().Split(' ');
                foreach (string strWord in strWordArray)
                {
                    if (strWord.Length > 0)
                    {
                        strResult = strResult + strWord.Substring(0, 1).ToUpper() + strWord.Substring(1, strWord.Length - 1) + " ";
                    }
                }
            }

            // Trim removes the trailing space left by the last appended word.
            return strResult.Trim();
        }

        /// <summary>
        /// True only when the intermediary ID lookup succeeds and returns a non-empty value.
        /// </summary>
        public bool IsIntermediaryAccountSupplied()
        {
            bool blnResult = false;
            clsAccount objAccount = new clsAccount();
            string strIntermediaryID = "";

            try
            {
                if (objAccount.GetPensionSyncIntermediaryID(ref strIntermediaryID))
                {
                    if (strIntermediaryID != "")
                    {
                        blnResult = true;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// True when the beneficiary name converts to any destination other than None.
        /// </summary>
        public bool IsPensionSyncBeneficiary(string vstrBeneficiaryName)
        {
            bool blnResult = false;
            clsEnumConversion objUiEnumConversion = new clsEnumConversion();
            PensionSyncDestination enmPensionSyncDestination = default(PensionSyncDestination);

            try
            {
                objUiEnumConversion.GetPensionSyncEnumFromDestination(vstrBeneficiaryName, ref enmPensionSyncDestination);
                if (!(enmPensionSyncDestination == PensionSyncDestination.None))
                {
                    blnResult = true;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// True only when both the developer check and the Development feature set hold; the
        /// starting true is overwritten on every path that does not throw.
        /// </summary>
        public bool IsDeveloperMode()
        {
            bool blnResult = true;
            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objClsConfiguration = new clsConfiguration();

            try
            {
                if (objGeneric.IsTalmevikDeveloper() && objClsConfiguration.GetFeatureSet() == FeatureSet.Development)
                {
                    blnResult = true;
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Applies the same two-part test as IsDeveloperMode.
        /// </summary>
        private bool IsDoNotDeliverToEndPoint()
        {
            bool blnResult = true;
            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objClsConfiguration = new clsConfiguration();

            try
            {
                if (objGeneric.IsTalmevikDeveloper() && objClsConfiguration.GetFeatureSet() == FeatureSet.Development)
                {
                    blnResult = true;
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnResult;
        }

        private bool IsPensionSyncSubmissionPending(int vintPKCompany, int vintPKPensionFund)
        {
            bool blnResult = true;

            return blnResult;
        }
    }
}
