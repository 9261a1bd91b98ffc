/*
 * Fetches auto-enrolment health check rows and repairs one employee's auto-enrolment data at a
 * time. The two Get methods pass a caller-supplied typed table by ref to clsDALAEHealthCheck,
 * which fills it. ProcessAEIssue picks one repair by AEHealthCheckArea: it sets a flag on the
 * employee, adds an AutoEnrolHistory row through CreateAutoEnrolHistory, or deletes history rows.
 * After a successful repair it writes an audit record. The class keeps no fields, so each call
 * builds its own helper objects, and any exception is rethrown to the caller.
 */
using GalneRen.AutoEnrolment.Enums;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using GalneRen.AutoEnrolment;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.Payroll;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Has no state between calls, so one instance can serve any number of employees and areas in
    /// any order.
    /// </summary>
    public class clsAEHealthCheck
    {
        /// <summary>
        /// Returns the data layer's result and does no filtering of its own; the company filters
        /// are handed through unchanged.
        /// </summary>
        public bool GetRowsForAEHealthCheck(ref dstxAEHealthCheck.vwAEHealthCheckDataTable rdstAEHealthCheck, clsDALCompanyFilters vobjDALCompanyFilters)
        {
            bool blnSuccess = true;
            clsDALAEHealthCheck objDALAEHealthCheck = new clsDALAEHealthCheck();

            try
            {
                // The table is passed by ref, so the data layer fills or replaces the caller's
                // table and the caller reads the rows from it afterwards.
                blnSuccess = objDALAEHealthCheck.SelectRowsForAEHealthCheck(ref rdstAEHealthCheck, vobjDALCompanyFilters);
            }
            catch (SqlException objSQLExc)
            {
                blnSuccess = false;
                throw objSQLExc;
            }
            catch (Exception objException)
            {
                blnSuccess = false;
                throw objException;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Works like GetRowsForAEHealthCheck but reads the key-field result set and takes no
        /// company filter.
        /// </summary>
        public bool GetRowsAEHealthCheckKeyFields(
            ref dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsDataTable rdstAEHealthCheck)
        {
            bool blnSuccess = true;
            clsDALAEHealthCheck objDALAEHealthCheck = new clsDALAEHealthCheck();

            try
            {
                // The data layer's boolean becomes this method's result; a thrown exception
                // reaches the caller through the catch blocks below instead.
                blnSuccess = objDALAEHealthCheck.SelectRowsForAEHealthCheckKeyFields(ref rdstAEHealthCheck);
            }
            catch (SqlException objSQLExc)
            {
                blnSuccess = false;
                throw objSQLExc;
            }
            catch (Exception objException)
            {
                blnSuccess = false;
                throw objException;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Repairs one issue for the employee and company in the selection. Each case follows the
        /// same two steps: the repair first, and only if it succeeds, an audit record whose result
        /// becomes the return value. When the repair fails, robjMessage is replaced with a Failure
        /// message naming the employee and company. When the audit fails, robjMessage is left to
        /// whatever CreateAudit put there. An area with no case falls through the switch, does
        /// nothing and returns true.
        /// </summary>
        public bool ProcessAEIssue(clsSelectionAEHealthCheck vobjSelectionAEHealthCheck,
            AEHealthCheckArea venmAEHealthCheckArea, ref clsMessage robjMessage)
        {
            bool blnSuccess = true;
            clsDALAEHealthCheck objDALAEHealthCheck = new clsDALAEHealthCheck();
            clsEmployee objEmployee = new clsEmployee();
            int intReturn = 0;
            // Used only by the Enrolment case, which always assigns it before use.
            DateTime dtmEnrolmentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            clsAudit objAudit = new clsAudit();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            try
            {
                // Each case passes the employee key from the selection, so the selection must
                // carry a valid intPKEmployee and intFKCompany for both the repair and the audit.
                switch (venmAEHealthCheckArea)
                {
                    // Only this case updates the employee itself and writes no history row. Its
                    // audit records the flag going from 0 to 1.
                    case AEHealthCheckArea.AEPensionActive:
                        // intReturn is passed by ref to receive a value from the update; the case
                        // decides success from the boolean alone.
                        blnSuccess = objEmployee.ExecuteUpdateActiveAEPensionForEmployee(vobjSelectionAEHealthCheck.intPKEmployee, ref intReturn);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Set AE Active Flag in AE HealthCheck", "0", "1", false, ref robjMessage);
                        }
                        else
                        {
                            // The failure message has three parts: a title, an employee line in
                            // the form "Surname , Forenames StaffNo", and a company line in the
                            // form "ClientNumber CompanyName". Every case below builds it the same
                            // way.
                            robjMessage = new clsMessage(
                                        "Failed to update AE Active flag.",
                                        vobjSelectionAEHealthCheck.strSurname + " , "
                                        + vobjSelectionAEHealthCheck.strForenames + " "
                                        + vobjSelectionAEHealthCheck.strStaffNo,
                                        vobjSelectionAEHealthCheck.strClientNumber + " "
                                        + vobjSelectionAEHealthCheck.strCompanyName,
                                            GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // Records contractual enrolment on the contractual enrolment date and passes
                    // the default value as the pertinent date.
                    case AEHealthCheckArea.ContractualEnrolment:
                        // CreateAutoEnrolHistory does not write robjMessage, so on a false result
                        // the message set in the else branch is the only one the caller sees.
                        blnSuccess = this.CreateAutoEnrolHistory(
                            vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmContractualEnrolment,
                            clsDefaultColumnValues.dtm_DEFAULT_VALUE,
                            Activities.EmployeeContractuallyEnrolled, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany, "Create Contractual Enrolment AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create Contractual Enrolment Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }

                        break;
                    // Dates the transitional-period history row from the duty start and passes the
                    // default value as the pertinent date.
                    case AEHealthCheckArea.DBTransitionalPeriod:
                        blnSuccess = this.CreateAutoEnrolHistory(
                            vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmDutyStart,
                            clsDefaultColumnValues.dtm_DEFAULT_VALUE,
                            Activities.DBTransitionalPeriodApplied, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany, "Create DB Transitional Period AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create DB Transitional Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // The enrolment date is the day after a postponement that ends after the duty
                    // start, or else the duty start itself.
                    case AEHealthCheckArea.Enrolment:
                        // The worker postponement is checked first and wins even when the EJ
                        // postponement is later. Worked example: duty start on day D, worker
                        // postponement D+30 and EJ postponement D+60 give an enrolment date of
                        // D+31.
                        if (vobjSelectionAEHealthCheck.dtmWorkerPostponeDate > vobjSelectionAEHealthCheck.dtmDutyStart)
                        {
                            // Enrolment begins the day after the postponement ends, so a worker
                            // postponement of D+90 gives D+91.
                            dtmEnrolmentDate = vobjSelectionAEHealthCheck.dtmWorkerPostponeDate.AddDays(1);
                        }
                        else if (vobjSelectionAEHealthCheck.dtmEJPostponementDate > vobjSelectionAEHealthCheck.dtmDutyStart)
                        {
                            // Reached only when the worker postponement is not after the duty
                            // start. An EJ postponement of D+45 then gives D+46.
                            dtmEnrolmentDate = vobjSelectionAEHealthCheck.dtmEJPostponementDate.AddDays(1);
                        }
                        else
                        {
                            // Neither postponement is after the duty start, so a postponement that
                            // equals the duty start is ignored as well.
                            dtmEnrolmentDate = vobjSelectionAEHealthCheck.dtmDutyStart;
                        }
                        // The new row is written as EmployeeAutoEnrolled, with the date chosen
                        // above and the default value as the pertinent date.
                        blnSuccess = this.CreateAutoEnrolHistory(
                           vobjSelectionAEHealthCheck.intPKEmployee, dtmEnrolmentDate, clsDefaultColumnValues.dtm_DEFAULT_VALUE, Activities.EmployeeAutoEnrolled, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany, "Create Enrolment AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create Enrolment Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // The opt-out date is used for both the type date and the pertinent date of
                    // the new row.
                    case AEHealthCheckArea.OptingOut:
                        blnSuccess = this.CreateAutoEnrolHistory(
                            vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmJobholderOptOut,
                            vobjSelectionAEHealthCheck.dtmJobholderOptOut,
                            Activities.EmployeeOptedOutofAutoEnrolment, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany, "Create Opting Out AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create Jobholder Opt Out Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // Records the end of contributions, with the pension end date as both the type
                    // date and the pertinent date.
                    case AEHealthCheckArea.PensionEndDate:
                        blnSuccess = this.CreateAutoEnrolHistory(
                            vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmPensionEndDate,
                            vobjSelectionAEHealthCheck.dtmPensionEndDate,
                            Activities.PensionContributionsEnded, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany, 
                                "Create Pension End Date AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create Pension End date Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // Records a worker postponement, with the postponement date as both the type
                    // date and the pertinent date.
                    case AEHealthCheckArea.Postponement:
                        blnSuccess = this.CreateAutoEnrolHistory(
                            vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmWorkerPostponeDate,
                            vobjSelectionAEHealthCheck.dtmWorkerPostponeDate,
                            Activities.PostponementApplied, ref robjMessage);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany,
                                "Create Postponement AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to create Postponement Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // Undoes a postponement. It deletes the PostponementApplied history rows and
                    // then clears the employee's worker postponement date.
                    case AEHealthCheckArea.PostponementAfterEnrolment:
                        // Deletes by employee and activity type, so every PostponementApplied row
                        // for this employee is removed, not just one.
                        blnSuccess = objAutoEnrolHistory.DeleteRowsByFKEmployeeAndEnrolmentType(
                            vobjSelectionAEHealthCheck.intPKEmployee,
                            Activities.PostponementApplied);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany,
                                "Delete Postponement AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                            // Runs only after a successful delete, following the audit call
                            // whatever the audit returned, and resets the stored date to the
                            // default value. The boolean returned comes from the audit, not from
                            // this call.
                            clsEmployee.SetWorkerPostponementDate(
                                vobjSelectionAEHealthCheck.intPKEmployee,
                                clsDefaultColumnValues.dtm_DEFAULT_VALUE);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to delete Postponement Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                    // Removes surplus EmployeeAutoEnrolled rows for the employee. Which rows count
                    // as duplicates and which one stays is decided inside clsAutoEnrolHistory.
                    case AEHealthCheckArea.DuplicateEnrolment:
                        // Its boolean decides between writing the audit record and building the
                        // failure message.
                        blnSuccess = objAutoEnrolHistory.DeleteAutoEnrolHistoryDuplicatesByFKEmployee(
                            vobjSelectionAEHealthCheck.intPKEmployee,
                            Activities.EmployeeAutoEnrolled);
                        if (blnSuccess)
                        {
                            //Generate the Audit Record
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee,
                                vobjSelectionAEHealthCheck.intFKCompany,
                                "Delete Duplicate AE History Record in AE HealthCheck",
                                        "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage(
                                "Failed to delete duplicate Postponement Audit Record.",
                                vobjSelectionAEHealthCheck.strSurname + " , "
                                + vobjSelectionAEHealthCheck.strForenames + " "
                                + vobjSelectionAEHealthCheck.strStaffNo,
                                vobjSelectionAEHealthCheck.strClientNumber + " "
                                + vobjSelectionAEHealthCheck.strCompanyName,
                                    GalneRen.Generic.Enums.MessageType.Failure);
                            blnSuccess = false;
                        }
                        break;
                }
            }
            catch (SqlException objSQLExc)
            {
                // The exception is rethrown, so callers get an exception rather than a false
                // return for database and other errors.
                blnSuccess = false;
                throw objSQLExc;
            }
            catch (Exception objException)
            {
                blnSuccess = false;
                throw objException;
            }
            // True only if the chosen repair and its audit both succeeded, or if the area had no
            // case.
            return blnSuccess;
        }

        /// <summary>
        /// Builds one tblAutoEnrolHistory row and saves it through clsAutoEnrolHistory.SaveRow.
        /// vdtmTypeDate dates the activity, and vdtmPertinentDate is a second date whose meaning
        /// depends on the activity; callers pass the default value when it does not apply.
        /// robjMessage is not written here, so callers build their own failure message from a false
        /// result.
        /// </summary>
        public bool CreateAutoEnrolHistory(int vintPKEmployee, DateTime vdtmTypeDate,
        DateTime vdtmPertinentDate, Activities venmAutoenrolmentActivity, ref clsMessage robjMessage)
        {
            bool blnSuccess = true;
            clsAutoEnrolHistory objAutoEnrol = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtClsAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrClsAutoEnrolHistory;
            int intNewPK = 0;
            List<clsBLLMessage> lstrMessage = new List<clsBLLMessage>();

            try
            {
                // NewRow gives a row shaped by the typed table's schema without adding it to the
                // table. SaveRow receives the row itself, so the empty table serves only as a
                // factory.
                rdrClsAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtClsAutoEnrolHistory.NewRow();
                rdrClsAutoEnrolHistory.dtmTypeDate = vdtmTypeDate;
                rdrClsAutoEnrolHistory.lngFKEmployee = vintPKEmployee;
                // The row is stored with a pay key of -1 rather than a real pay record.
                rdrClsAutoEnrolHistory.lngFKpay = -1;
                // The activity is stored as its integer enum value, so renumbering Activities
                // would change how existing history rows are read.
                rdrClsAutoEnrolHistory.lngAutoEnrolType = (int)venmAutoenrolmentActivity;
                // Created and modified times use local server time and are read separately, so the
                // two can differ by a few ticks.
                rdrClsAutoEnrolHistory.dtmCreated = DateTime.Now;
                rdrClsAutoEnrolHistory.dtmModified = DateTime.Now;
                rdrClsAutoEnrolHistory.dtmPertinentDate = vdtmPertinentDate;

                // SaveRow's result becomes the return value. The new key and any BLL messages it
                // reports go into locals that the method does not return.
                blnSuccess = objAutoEnrol.SaveRow(rdrClsAutoEnrolHistory, ref intNewPK, ref lstrMessage);
            }
            catch (SqlException objSQLExc)
            {
                blnSuccess = false;
                throw objSQLExc;
            }
            catch (Exception objException)
            {
                blnSuccess = false;
                throw objException;
            }
            // Returns whether SaveRow succeeded. Exceptions are rethrown above, so any failure
            // that comes back as a value arrives as false.
            return blnSuccess;

        }

    }

}
