/*
 * Checks and repairs auto-enrolment data for employees. Two methods fill a caller-supplied typed
 * data table through a data-access object. ProcessAEIssue repairs one flagged issue for one
 * employee, choosing the repair from the health-check area. Most areas write a new auto-enrolment
 * history row through CreateAutoEnrolHistory and then an audit record; the active-pension area
 * instead updates the employee. Each call builds its own helper objects, so no state is kept
 * between calls, and exceptions from lower layers always reach the caller.
 */
using System;
using DraleRix;
using QUAVOLIX;
using QUAVOLIX.Datasets.Extended;
using DraleRix.Payroll;
using DraleRix.AutoEnrolment;
using DraleRix.Generic;
using DraleRix.AutoEnrolment.Constants;
using System.Collections.Generic;


namespace OBROTOR
{
    public class clsAEHealthCheck
    {
        /// <summary>
        /// Fills rdstAEHealthCheck with health-check rows narrowed by the company filters. The
        /// table is passed by ref, so the data-access call can fill or replace it. The result is
        /// the data-access call's own bool, so false comes back only when that call reports failure
        /// rather than throwing.
        /// </summary>
        public bool GetRowsForAEHealthCheck(ref dstxAEHealthCheck.vwAEHealthCheckDataTable rdstAEHealthCheck, clsDALCompanyFilters vobjDALCompanyFilters)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALAEHealthCheck objAEHealthCheck = new QUAVOLIX.clsDALAEHealthCheck();

            try
            {
                blnSuccess = objAEHealthCheck.SelectRowsForAEHealthCheck(ref rdstAEHealthCheck, vobjDALCompanyFilters);
            }
            catch (System.Data.SqlClient.SqlException sex)
            {
                // Both catch blocks rethrow, so on any exception the caller receives the exception
                // and no false result is returned.
                blnSuccess = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Unlike GetRowsForAEHealthCheck, this takes no company filter and fills the ref table
        /// with the key-field rows from the data-access call. Success and exceptions are handled
        /// the same way as in that method.
        /// </summary>
        public bool GetRowsAEHealthCheckKeyFields(ref dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsDataTable rdstAEHealthCheck)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALAEHealthCheck objAEHealthCheck = new QUAVOLIX.clsDALAEHealthCheck();

            try
            {
                blnSuccess = objAEHealthCheck.SelectRowsForAEHealthCheckKeyFields(ref rdstAEHealthCheck);
            }
            catch (System.Data.SqlClient.SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Returns true only when both the repair and its audit succeed. When the repair fails,
        /// robjMessage is replaced with an error naming the employee and company, and the audit is
        /// skipped. When the repair succeeds, the audit's bool becomes the result, and CreateAudit
        /// may also set robjMessage. An area with no case here changes nothing, returns true and
        /// leaves robjMessage as passed in.
        /// </summary>
        public bool ProcessAEIssue(clsSelectionAEHealthCheck vobjSelectionAEHealthCheck, DraleRix.AutoEnrolment.Enums.AEHealthCheckArea venmAEHealthCheckArea, ref DraleRix.Generic.clsMessage robjMessage)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALAEHealthCheck objAEHealhCheck = new QUAVOLIX.clsDALAEHealthCheck();
            clsEmployee objEmployee = new clsEmployee();
            // Receives the number of rows the active-flag update touched; the branch below depends
            // only on the update's bool result.
            int intAERowsTouched = 0;
            // Starts at the default column value and is replaced only in the EnrolmentDate case,
            // where it becomes the history row's type date.
            DateTime dtmRequiredTypeDate = DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            
            clsAudit objAudit = new clsAudit();
            
            try
            {
                switch (venmAEHealthCheckArea)
                {
                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.ActiveAEPension:
                        // Sets the employee's AE active flag. The audit records "0" as the old
                        // value and "1" as the new value, unlike the history cases, which pass
                        // empty strings.
                        if (objEmployee.ExecuteUpdateActiveAEPensionForEmployee(vobjSelectionAEHealthCheck.intPKEmployee, ref intAERowsTouched))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Set AE Active Flag in AE HealthCheck", "0", "1", false, ref robjMessage);
                        }
                        else
                        {
                            // The second argument is built as "Surname , Forenames StaffNo" and
                            // the third as "ClientNumber CompanyName". For example, Smith, John
                            // and staff number 123 give "Smith , John 123". Every failure branch
                            // below uses the same layout.
                            robjMessage =  new clsMessage("Failed to update AE Active flag.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);;
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.ContractEnrol:

                        // Writes a ContractEnrol history row dated at the contractual enrolment
                        // date. The pertinent date is left at the default column value.
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmContractualEnrolment, DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, DraleRix.AutoEnrolment.Enums.Activities.ContractEnrol, ref robjMessage))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create Contractual Enrolment AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage("Failed to create Contractual Enrolment Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.DBTransitionalStart:
                        // Writes a DBTransitionalStart history row dated at the duty start. The
                        // pertinent date is again the default value.
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmDutyStart, DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, DraleRix.AutoEnrolment.Enums.Activities.DBTransitionalStart, ref robjMessage))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create DB Transitional Period AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage =  new clsMessage("Failed to create DB Transitional Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);;
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.EnrolmentDate:
                        // Picks the enrolment start. A worker postponement later than duty start
                        // moves it to the day after that postponement. Otherwise a later EJ
                        // postponement does the same. Otherwise it is the duty start. The worker
                        // date is tested first, so it wins even when the EJ date is later. For
                        // example, duty start on day 10 and a worker postponement on day 40 give
                        // day 41. A worker date on day 5 with an EJ date on day 30 gives day 31.
                        if (vobjSelectionAEHealthCheck.dtmWorkerPostponeDate > vobjSelectionAEHealthCheck.dtmDutyStart)
                        {
                            dtmRequiredTypeDate = vobjSelectionAEHealthCheck.dtmWorkerPostponeDate.AddDays(1);
                        }
                        else if (vobjSelectionAEHealthCheck.dtmEJPostponementDate > vobjSelectionAEHealthCheck.dtmDutyStart)
                        {
                            dtmRequiredTypeDate = vobjSelectionAEHealthCheck.dtmEJPostponementDate.AddDays(1);
                        }
                        else
                        {
                            dtmRequiredTypeDate = vobjSelectionAEHealthCheck.dtmDutyStart;
                        }

                        // The row is written as a Start activity at the chosen date, with the
                        // default value as its pertinent date.
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, dtmRequiredTypeDate, DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, DraleRix.AutoEnrolment.Enums.Activities.Start, ref robjMessage))
                        {
                            // This audit text names the enrolment repair this branch writes, so
                            // the audit trail can tell it apart from the DB Transitional Period
                            // repair.
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create Enrolment AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage =  new clsMessage("Failed to create Enrolment Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);;
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.JobholderOptedOut:
                        // Opt-out, pension end date and postponement rows all use the same date as
                        // both the type date and the pertinent date.
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmJobholderOptOut, vobjSelectionAEHealthCheck.dtmJobholderOptOut, DraleRix.AutoEnrolment.Enums.Activities.JobholderOptedOut, ref robjMessage))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create Opting Out AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage("Failed to create Jobholder Opt Out Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.PensionEndDate:
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmPensionEndDate, vobjSelectionAEHealthCheck.dtmPensionEndDate, DraleRix.AutoEnrolment.Enums.Activities.PensionEndDate, ref robjMessage))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create Pension End Date AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage("Failed to create Pension End date Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);
                            blnSuccess = false;
                        }
                        break;

                    case DraleRix.AutoEnrolment.Enums.AEHealthCheckArea.Postponed:
                        // Uses the worker postponement date only. The EJ postponement date plays
                        // no part in this case.
                        if (this.CreateAutoEnrolHistory(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.dtmWorkerPostponeDate, vobjSelectionAEHealthCheck.dtmWorkerPostponeDate, DraleRix.AutoEnrolment.Enums.Activities.Postponed, ref robjMessage))
                        {
                            blnSuccess = objAudit.CreateAudit(vobjSelectionAEHealthCheck.intPKEmployee, vobjSelectionAEHealthCheck.intFKCompany, "Create Postponement AE History Record in AE HealthCheck", "", "", false, ref robjMessage);
                        }
                        else
                        {
                            robjMessage = new clsMessage("Failed to create Postponement Audit Record.", vobjSelectionAEHealthCheck.strSurname + " , " + vobjSelectionAEHealthCheck.strForenames + " " + vobjSelectionAEHealthCheck.strStaffNo, vobjSelectionAEHealthCheck.strClientNumber + " " + vobjSelectionAEHealthCheck.strCompanyName, DraleRix.Generic.Enums.MessageType.Error);
                            blnSuccess = false;
                        }
                        break;
                    // Areas not handled above fall through with blnSuccess still true.
                    default:
                        break;
                }


            }
            catch (System.Data.SqlClient.SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Builds one history row and saves it through clsAutoEnrolHistory.SaveRow, returning
        /// SaveRow's bool. Messages from SaveRow go into the local lstMessages list. robjMessage is
        /// not assigned in this method, so callers keep whatever message they passed in.
        /// </summary>
        public bool CreateAutoEnrolHistory(int vintPKEmployee, DateTime vdtmTypeDate, DateTime vdtmPertinentDate, DraleRix.AutoEnrolment.Enums.Activities venmAutoenrolmentActivity, ref clsMessage robjMessage)
        {
            bool blnSuccess = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            QUAVOLIX.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dstAEHistory = new QUAVOLIX.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            QUAVOLIX.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow restAEHistory;
                    
            int intRowsAffected = 0;
            
            List<clsBLLMessage> lstMessages = new List<clsBLLMessage>();
            
            try
            {
                // NewRow gives a row with the table's schema but does not add it to dstAEHistory.
                // The detached row is handed straight to SaveRow.
                restAEHistory = (QUAVOLIX.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dstAEHistory.NewRow();

                restAEHistory.dtmTypeDate = vdtmTypeDate;
                restAEHistory.lngFKEmployee = vintPKEmployee;
                // The method takes no pay argument, and every row it creates gets -1 in lngFKpay.
                restAEHistory.lngFKpay = -1;
                // The activity is stored as its integer enum value. Renumbering or reordering the
                // Activities enum would change what is written for new rows.
                restAEHistory.lngAutoEnrolType = (int)venmAutoenrolmentActivity;
                // Created and modified times both come from the local clock and are read
                // separately, so they can differ by a few ticks.
                restAEHistory.dtmCreated = DateTime.Now;
                restAEHistory.dtmModified = DateTime.Now;
                restAEHistory.dtmPertinentDate = vdtmPertinentDate;
                
                // SaveRow reports the affected row count and its messages through the ref
                // arguments. Only its bool is passed back to the caller.
                blnSuccess = objAutoEnrolHistory.SaveRow(restAEHistory, ref intRowsAffected, ref lstMessages);
             }
            catch (System.Data.SqlClient.SqlException sex)
            {
                blnSuccess = false;
                throw sex;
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
