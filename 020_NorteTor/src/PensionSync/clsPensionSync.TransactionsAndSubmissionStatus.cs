/*
 * Applies worker updates from a PAPDIS document to employee and auto-enrolment pension rows,
 * records and links submission transactions, and polls a remote job for the status of a member and
 * contribution submission. GetPensionSyncJobStatus drives the polling path. It fetches the job
 * XML, loads the stored row through GetPensionSyncTransaction, and rewrites it through
 * UpdatePensionSyncTransaction and the string overload of GetSubmissionStatusFromResponse. On a
 * finished job it marks submitted records and leavers, and on error statuses it calls
 * GetPensionSyncErrors, which reads an error report or saves an unreadable reply to a file. Each
 * method reports through a bool result and a shared list of clsBLLMessage entries, filled by
 * AddBLLMessage or by direct Add calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using NorteTor.Datasets.Entities;
using DORVAVO;

using System.IO;
using System.Xml;

using System.Xml.Serialization;

using GalneRen.Generic;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using clsEnum = BRASAVEL.clsEnum;
using clsConnection = BRASAVEL.clsConnection;

namespace NorteTor.PensionSync
{
    public partial class clsPensionSync
    {
        /// <summary>
        /// Walks each employer in the document and finds its pension fund, using the employer id as
        /// the scheme reference. For each employee with a National Insurance number it loads the
        /// employee in that fund's company and their auto-enrolment pension row, copies opt-out,
        /// opt-in, exit, scheme reference and AVC values onto them, and saves both. The result is
        /// the last value blnFoundData took, so it reports on the last lookup or save, not the
        /// whole batch. With no employers it stays true. Problems become messages and the loop
        /// carries on.
        /// </summary>
        private bool SaveEmployeeUpdatesFromPensionSync(PAPDISDocumentType vobjPASS, 
            dstCompany.tblCompanyDataTable vdtCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnFoundData = true;
            clsEmployeePensionFund objBLLEmpPenFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmpPenFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            // Starts as a new detached row; it is replaced only when an employee's pension rows
            // load, and it is not reset between employees.
            dstEmployeePensionFund.tblEmployeePensionFundRow drwEmpPenFund = dtbEmpPenFund.NewtblEmployeePensionFundRow();
            clsPensionFund objBLLPension = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();
            clsEmployee objBLLEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtbEmployee = new dstEmployee.tblEmployeeDataTable();
    
            // Length is read directly, so Employers must not be null; an empty array skips all
            // work and returns true.
            if (vobjPASS.PensionProvider.Employers.Length > 0)
            {
                foreach (EmployerType objEmployer in vobjPASS.PensionProvider.Employers)
                {
                    // EmployerId is matched against the fund's scheme reference; later steps use
                    // only the first matching fund row, whose lngFKCompany scopes the NI lookup.
                    blnFoundData = objBLLPension.GetRowsBySchemeRef(objEmployer.EmployerId, ref dtbPensionFund);
                    if (blnFoundData == true)
                    {
                        foreach (EmployeeType objEmployee in objEmployer.PayrollPeriod.Employees)
                        {
                            // Cleared per employee so the NI lookup below fills an empty table and
                            // index 0 is this employee's row.
                            dtbEmployee.Clear();
                            if (objEmployee.Identity.NationalInsuranceNumber == null || objEmployee.Identity.NationalInsuranceNumber == "")
                            {
                                // These are Sole Traders and shareholder working for a company, but do not pay NI contributions
                                // Spouses and Persons with Parental Responsibilities working. do not pay NI contributions
                            }
                            else
                            {
                                // Check that the employee has a record in the appropriate TALMEVIK company based on
                                // the National Insurance Number sent in the XML
                                blnFoundData = objBLLEmployee.GetRowsByNINumber(dtbPensionFund[0].lngFKCompany, 
                                    objEmployee.Identity.NationalInsuranceNumber, ref dtbEmployee);
                                if (blnFoundData == true)
                                {
                                    dtbEmpPenFund.Clear();
                                    // Loads every pension row of the employee; if none load,
                                    // blnFoundData turns false and the employee falls to the error
                                    // message below even though the employee record exists.
                                    blnFoundData = objBLLEmpPenFund.GetRowsByFKEmployee(dtbEmployee[0].lngPKEmployee, ref dtbEmpPenFund);
                                    if (blnFoundData == true)
                                    {
                                        // Picks the first row flagged as the auto-enrolment
                                        // pension, or null when no row carries the flag; null
                                        // skips the pension field updates and the pension save
                                        // below.
                                        drwEmpPenFund = dtbEmpPenFund.Where(p => p.blnAEPension == true).FirstOrDefault();
                                    }
                                }
                                // Re-tested because the flag now covers both the employee lookup
                                // and the pension row lookup.
                                if (blnFoundData == true)
                                {
                                    dstEmployee.tblEmployeeRow drwEmployee = dtbEmployee[0];

                                    // The opt-out date and lngOptOutViaAPI = 1 are written only
                                    // when the Specified flag is set; otherwise the row's existing
                                    // values stay as they were.
                                    if (objEmployee.Exit.AEOptOutDateSpecified == true)
                                    {
                                        drwEmployee.dtmJobholderOptOut = objEmployee.Exit.AEOptOutDate;
                                        drwEmployee.lngOptOutViaAPI = 1;
                                        AddBLLMessage(clsEnum.enmMessageType.Success, "Employee Updated", "Employee opt out received on " +
                                            objEmployee.Exit.AEOptOutDate + ".", "Company: " + vdtCompany[0].strCompanyName + " | Staff No: " +
                                            objEmployee.Identity.EmployeeId, rlsBLLError);
                                    }

                                    // ASSESSMENT 
                                    if (objEmployee.Assessment.EventCodeSpecified && objEmployee.Assessment.EventDateSpecified)
                                    {
                                        // Only event code 2 with a date later than the default
                                        // column value sets the opt-in enrolment date; any other
                                        // code, or a date equal to the default, leaves the row
                                        // untouched. Both Specified flags are checked first, since
                                        // an unspecified value holds the type's default.
                                        if (objEmployee.Assessment.EventCode == 2
                                            && objEmployee.Assessment.EventDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                        {
                                            drwEmployee.dtmOptInEnrolment = objEmployee.Assessment.EventDate;
                                            AddBLLMessage(clsEnum.enmMessageType.Success, "Employee Updated", "Employee opt in date received (" +
                                                objEmployee.Assessment.EventDate + ").",
                                                "Company: " + vdtCompany[0].strCompanyName + " | Staff No: " +
                                                objEmployee.Identity.EmployeeId, rlsBLLError);
                                        }
                                    }


                                    // Pension fields change only when an auto-enrolment row with a
                                    // positive key is held.
                                    if (drwEmpPenFund != null && drwEmpPenFund.lngPKEmployeePensionFund > 0)
                                    {
                                        if (objEmployee.Exit.ExitDateSpecified == true)
                                        {
                                            // An exit date alone is not enough: only exit reason
                                            // code 2 sets the pension end date.
                                            if (objEmployee.Exit.ExitReasonCode == 2)
                                            {
                                                drwEmpPenFund.dtmPensionEndDate = objEmployee.Exit.ExitDate;
                                                AddBLLMessage(clsEnum.enmMessageType.Success, "Employee Updated", "Employee ceased pension contributions on " +
                                                    objEmployee.Exit.ExitDate + ".", "Company: " + vdtCompany[0].strCompanyName + " | Staff No: " +
                                                    objEmployee.Identity.EmployeeId, rlsBLLError);
                                            }
                                        }
                                        // Null and empty plan numbers are both ignored, so an
                                        // existing scheme reference is never blanked by this
                                        // import.
                                        if (objEmployee.Identity.MemberPlanNumber != null)
                                        {
                                            if (objEmployee.Identity.MemberPlanNumber.Length > 0)
                                            {
                                                drwEmpPenFund.strEmployeeSchemeRef = objEmployee.Identity.MemberPlanNumber;
                                                AddBLLMessage(clsEnum.enmMessageType.Success, "Employee Updated", "Employee scheme reference '" +
                                                    objEmployee.Identity.MemberPlanNumber + "' retrieved.", "Company: " + vdtCompany[0].strCompanyName + " | Staff No: " +
                                                    objEmployee.Identity.EmployeeId, rlsBLLError);
                                            }
                                        }


                                        // Switches the employee AVC to a percentage and stores the
                                        // converted value; when unspecified, existing AVC settings
                                        // stay.
                                        if (objEmployee.Contribution.AdditionalVoluntaryContributionsPercentSpecified == true)
                                        {
                                            drwEmpPenFund.blnEeAVCPercentage = true;
                                            drwEmpPenFund.dblEEPerAVCValue = Convert.ToDouble(objEmployee.Contribution.AdditionalVoluntaryContributionsPercent);
                                        }
                                    }

                                    // Passed by ref to both SaveRow calls; its value after the
                                    // calls is not read here.
                                    int intFKPensionSyncTransaction = 0;
                                    // The employee is saved first; the pension row is saved only
                                    // if that succeeds and a pension row is held.
                                    blnFoundData = objBLLEmployee.SaveRow(drwEmployee, ref intFKPensionSyncTransaction, ref rlsBLLError);
                                    if (blnFoundData == true && drwEmpPenFund != null)
                                    {
                                        blnFoundData = objBLLEmpPenFund.SaveRow(drwEmpPenFund, ref intFKPensionSyncTransaction, ref rlsBLLError);
                                        if (blnFoundData == false)
                                        {
                                            // This error is added only for a failed pension save;
                                            // a failed employee save adds no message here.
                                            AddBLLMessage(clsEnum.enmMessageType.Error, "Save Error", "Error saving the updates downloaded from Pension Sync. ", "GetWorkerInstructionUpdates", rlsBLLError);
                                        }
                                    }
                                }
                                else
                                {
                                    // Reached when either the employee or their pension rows
                                    // failed to load.
                                    AddBLLMessage(clsEnum.enmMessageType.Error, "Database Select Error", "Error retrieving employee and auto enrolment pension. National Insurance number may not exist within this company!",
                                        "Employee NI Number: " + objEmployee.Identity.NationalInsuranceNumber, rlsBLLError);
                                }
                            }
                        } // Employee For Loop
                    }
                    else
                    {
                        // Skips all employees of this employer; the employer id is put in the
                        // location field.
                        AddBLLMessage(clsEnum.enmMessageType.Error, "Pension Not Found", "Unable to find the pension specified.", objEmployer.EmployerId, rlsBLLError);
                    }
                } // Employer For Loop
            }
            return blnFoundData;
        }

        /// <summary>
        /// Builds one message from the four values and appends it to the given list. The list is
        /// changed in place, so callers see the entry without ref. A null list throws from Add, and
        /// the catch rethrows it.
        /// </summary>
        private void AddBLLMessage(clsEnum.enmMessageType venmMessageType, string vstrTitle, string vstrDescription, string vstrLocation, List<clsBLLMessage> lsBLLMessages)
        {
            clsBLLMessage objMessage = new clsBLLMessage();
            try
            {
                objMessage.MessageTitle = vstrTitle;
                objMessage.MessageDescription = vstrDescription;
                objMessage.MessageLocation = vstrLocation;
                objMessage.MessageType = venmMessageType;
                lsBLLMessages.Add(objMessage);
            }
            catch (Exception objExcep)
            {
                throw objExcep;
            }
        }

        /// <summary>
        /// Opens its own connection and SQL transaction and saves the pension sync transaction row.
        /// It copies the new key into the row and into rintPKPensionSyncTransaction, then inserts a
        /// link row tying that key to vintPKCompany. It commits when both steps return true and
        /// rolls back otherwise, so true is returned only after a commit. Any exception rolls back
        /// and is rethrown.
        /// </summary>
        private bool SavePensionSyncTransaction(int vintPKCompany, ref int rintPKPensionSyncTransaction, ref dstPensionSyncTransaction.tblPensionSyncTransactionRow rdrPensionSyncTransaction,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnIsEmpty = true;
            clsPensionSyncTransaction objBLLPensionSyncTransaction = new clsPensionSyncTransaction();

            clsPensionSyncSubmissionCompanyLink objBLLPensionSyncSubCoLink = new clsPensionSyncSubmissionCompanyLink();
            dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable dtbPensionSyncSubmissionCompanyLink = new dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable();
            dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow drwPensionSyncSubmissionCompanyLink = dtbPensionSyncSubmissionCompanyLink.NewtblPensionSyncSubmissionCompanyLinkRow();

            clsConnection objBLLConn = new clsConnection();
            // Receives the transaction key first and is then reused for the link row's key.
            int intPKPensionSubmissionCompanyLink = 0;
            string strConnection = "";

            // Declared outside the try so the catch blocks can roll back a transaction that was
            // begun; it stays null if connecting failed, and then no rollback is tried.
            SqlTransaction objTran = null;

            try
            {
                objBLLConn.GetConnectionString(ref strConnection);
                SqlConnection conn = new SqlConnection(strConnection);
                SqlCommand cmdUpdateCommand = conn.CreateCommand();
                conn.Open();
                objTran = conn.BeginTransaction();
                cmdUpdateCommand.Transaction = objTran;


                // The key is copied out even when SaveRow returns false, so callers get whatever
                // value it left behind.
                blnIsEmpty = objBLLPensionSyncTransaction.SaveRow(rdrPensionSyncTransaction, ref intPKPensionSubmissionCompanyLink, ref rlsBLLError);
                rdrPensionSyncTransaction.lngPKPensionSyncTransaction = intPKPensionSubmissionCompanyLink;
                rintPKPensionSyncTransaction = intPKPensionSubmissionCompanyLink;
                if (blnIsEmpty == true)
                {
                    drwPensionSyncSubmissionCompanyLink.lngFKCompany = vintPKCompany;
                    drwPensionSyncSubmissionCompanyLink.lngFKPensionSyncTransaction = rdrPensionSyncTransaction.lngPKPensionSyncTransaction;
                    blnIsEmpty = objBLLPensionSyncSubCoLink.InsertRow(drwPensionSyncSubmissionCompanyLink, ref intPKPensionSubmissionCompanyLink, ref rlsBLLError);
                }
                // At this point blnIsEmpty holds the link insert result if the first save
                // succeeded, or the first save's false otherwise.
                if (blnIsEmpty == true)
                {
                    objTran.Commit();
                }
                else
                {
                    objTran.Rollback();
                }
                conn.Close();
            }
            catch (SqlException objSqlExcep)
            {
                blnIsEmpty = false;
                if (objTran != null)
                {
                    objTran.Rollback();
                }
                throw objSqlExcep;
            }
            catch (Exception objExcep)
            {
                blnIsEmpty = false;
                if (objTran != null)
                {
                    objTran.Rollback();
                }

                throw objExcep;
            }
            return blnIsEmpty;
        }

        /// <summary>
        /// Writes the outcome of a job status poll onto the stored transaction row and saves it
        /// with UpdateRow. Any message already in rlsBLLError, of any type, marks the row Failed
        /// with a validation error. Otherwise the response's status, stage and percentage are
        /// copied across, plus a results address for the PensionPlaypen destination.
        /// </summary>
        private bool UpdatePensionSyncTransaction(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, 
            clsPensionSyncMemberAndContributionResponse vobjPensionSyncResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnFoundData = true;
            clsPensionSyncTransaction objBLLPensionSyncTransaction = new clsPensionSyncTransaction();
            GalneRen.clsGeneric objHelper = new GalneRen.clsGeneric();
            clsConfiguration objBLLConfig = new clsConfiguration();
            try
            {
                if (rlsBLLError.Count > 0)
                {
                    // Example: three messages in the list give the text "3 errors validation
                    // errors encountered during processing."
                    vdrPensionSyncTransaction.dtmDateModified = DateTime.Now;
                    vdrPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    vdrPensionSyncTransaction.strErrorCode = "Validation";
                    vdrPensionSyncTransaction.strErrorMessage = rlsBLLError.Count.ToString() + " errors validation errors encountered during processing.";
                }
                else
                {
                    // The results address is built only when a job id came back and the row's
                    // destination is PensionPlaypen; it is the host chosen below followed by the
                    // job id.
                    if (vobjPensionSyncResponse.strJobId != null && vdrPensionSyncTransaction.lngenmDestination == (int)GalneRen.Pensions.Enums.PensionSyncDestination.PensionPlaypen)
                    {
                        // The development host is used only when both checks hold: a developer
                        // machine and the Development feature set.
                        if (objHelper.IsTalmevikDeveloper() && objBLLConfig.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                        {
                            vdrPensionSyncTransaction.strResultsURI = "https://dev.pensionplaypen.com/auto-upload/" + vobjPensionSyncResponse.strJobId;
                        }
                        else
                        {
                            vdrPensionSyncTransaction.strResultsURI = "https://www.pensionplaypen.com/auto-upload/" + vobjPensionSyncResponse.strJobId;
                        }
                    }

                    vdrPensionSyncTransaction.dtmDateModified = DateTime.Now;
                    // Uses the string overload, so a status text it does not recognise stores 0.
                    vdrPensionSyncTransaction.lngenmStatus = GetSubmissionStatusFromResponse(vobjPensionSyncResponse.strStatus);
                    // GetPensionSyncJobStatus calls this after its GET request returned true and
                    // the body deserialized, so 200 is written as a fixed value rather than read
                    // from the response.
                    vdrPensionSyncTransaction.lngHttpStatusCode = 200;
                    vdrPensionSyncTransaction.lngPercentageComplete = vobjPensionSyncResponse.intPercentageCompletion;
                    vdrPensionSyncTransaction.strPensionSyncStage = vobjPensionSyncResponse.strStage;
                    vdrPensionSyncTransaction.strPensionSyncStatus = vobjPensionSyncResponse.strStatus;
                }

                blnFoundData = objBLLPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction, ref rlsBLLError);

            }
            catch (SqlException objSqlExcep)
            {
                blnFoundData = false;
                throw objSqlExcep;
            }
            catch (Exception objExcep)
            {
                blnFoundData = false;
                throw objExcep;
            }
            return blnFoundData;
        }

        /// <summary>
        /// Loads the transaction row by key and hands back the first row through the ref parameter.
        /// When nothing is found, the ref argument keeps whatever it held and the lookup's false is
        /// returned.
        /// </summary>
        private bool GetPensionSyncTransaction(int intPKPensionSyncTransaction,
            ref dstPensionSyncTransaction.tblPensionSyncTransactionRow rdrPensionSyncTransaction)
        {
            bool blnFoundData = true;
            clsPensionSyncTransaction objBLLPensionSyncTransaction = new clsPensionSyncTransaction();
            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtbPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            try
            {
                blnFoundData = objBLLPensionSyncTransaction.GetPensionSyncTransactionRow(intPKPensionSyncTransaction, ref dtbPensionSyncTransaction);
                if (blnFoundData == true)
                {
                    rdrPensionSyncTransaction = dtbPensionSyncTransaction[0];
                }
            }
            catch (SqlException objSqlExcep)
            {
                blnFoundData = false;
                throw objSqlExcep;
            }
            catch (Exception objExcep)
            {
                blnFoundData = false;
                throw objExcep;
            }
            return blnFoundData;
        }

        /// <summary>
        /// Derives a status from the response's status text and percentage. Any text other than
        /// NotStarted, Running or Completed is Failed, a recognised text below 100 percent is
        /// Pending, and the rest is Successful. Example: Completed at 80 percent gives Pending,
        /// while Running at 100 gives Successful.
        /// </summary>
        private int GetSubmissionStatusFromResponse(clsPensionSyncMemberAndContributionResponse vobjPensionSyncResponse)
        {
            if (vobjPensionSyncResponse.strStatus != "NotStarted" && vobjPensionSyncResponse.strStatus != "Running" &&
                vobjPensionSyncResponse.strStatus != "Completed")
            {
                return (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
            }

            if (vobjPensionSyncResponse.intPercentageCompletion < 100)
            {
                return (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
            }

            return (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
        }



        /// <summary>
        /// Maps the status text alone. NotStarted, Running, AuthorizationPending and
        /// DeliveryResponsePending give Pending, and Completed gives Successful. The error texts,
        /// AuthorizationRequired and CompletedWithRejections give Failed. Matching is exact and
        /// case-sensitive, and a null or unknown text matches no case and returns 0.
        /// </summary>
        private int GetSubmissionStatusFromResponse(string vstrStatus)
        {
            int intStatus = 0;

            switch (vstrStatus)
            {
                
                case "NotStarted":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
                    break;

                case "Running":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
                    break;

                case "Completed":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Successful;
                    break;

                case "Errored":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "ValidationError":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "DeliveryError":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "AuthorizationRequired":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "AuthorizationPending":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
                    break;

                case "DeliveryResponsePending":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
                    break;

                case "DestinationResponseProcessingError":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "DeliveryResponseUnavailable":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;

                case "CompletedWithRejections":
                    intStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Failed;
                    break;
            }

            return intStatus;
        }

        /// <summary>
        /// Polls one job: sends a GET for the job id, deserializes the XML reply, reports its
        /// percentage through rintPercentageComplete and updates the stored transaction row.
        /// Submitted records and leavers are marked when the job finished at the Delivery stage as
        /// Completed or CompletedWithRejections. They are also marked when IsDoNotDeliverToEndPoint
        /// is true and the job finished Completed at the Validation stage. False can also mean a
        /// waiting status, not only an error.
        /// </summary>
        public bool GetPensionSyncJobStatus(int vintPKPensionSyncTransaction,
            string vstrJobId, ref int rintPercentageComplete, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnResult = true;
            string strResult = "";
            clsPensionSyncHelper objHelper = new clsPensionSyncHelper();
            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable dtbPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drwPensionSyncTransaction = dtbPensionSyncTransaction.NewtblPensionSyncTransactionRow();
            clsPensionSyncMemberAndContributionResponse objMemberAndContResponse = new clsPensionSyncMemberAndContributionResponse();
            clsPensionFund objBLLPensionFund = new clsPensionFund();
            clsPapdisFilters objHelperPapdisFilters = new clsPapdisFilters();

            string strURI = "";

            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objBLLConfig = new clsConfiguration();

            dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable dtbPensionProviderAPISubmission = new dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable();
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            try
            {
                // Sandbox host only when the machine is a developer one and the feature set is
                // Development; otherwise the live host.
                if (objGeneric.IsTalmevikDeveloper() && objBLLConfig.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                {
                    strURI = "https://sandboxapi.pensionsync.com/api/job/" + vstrJobId;
                }
                else
                {
                    strURI = "https://api.pensionsync.com/api/job/" + vstrJobId;
                }
                blnResult = objHelper.SubmitPensionSyncRequest(strURI, "GET", "", "application/xml",
                    "Job ID: " + vstrJobId, ref strResult, ref rlsBLLError);


                // Returns before any parsing or database work, leaving rintPercentageComplete and
                // the stored row unchanged.
                if (blnResult == false)
                {
                    return false;
                }

                // A failed request returns false before parsing. If the response does not match
                // the expected XML, Deserialize throws, and the exception is rethrown below.
                System.Xml.Serialization.XmlSerializer objXmlSerializer =
                    new XmlSerializer(typeof(clsPensionSyncMemberAndContributionResponse));

                using (TextReader strXmlObject = new StringReader(strResult))
                {
                    objMemberAndContResponse =
                     (clsPensionSyncMemberAndContributionResponse)objXmlSerializer.Deserialize(strXmlObject);
                }
                // Set before the transaction row is loaded, so the caller receives the percentage
                // even when later steps fail.
                rintPercentageComplete = objMemberAndContResponse.intPercentageCompletion;

                // If no row is found, drwPensionSyncTransaction remains the new detached row and
                // only the retrieval error message below is added.
                blnResult = GetPensionSyncTransaction(vintPKPensionSyncTransaction, ref drwPensionSyncTransaction);
                if (blnResult == true)
                {
                    // The row is updated with the new status before deciding whether the job is
                    // finished; this result stays as the return value unless a later step
                    // overwrites it.
                    blnResult = UpdatePensionSyncTransaction(drwPensionSyncTransaction, objMemberAndContResponse, ref rlsBLLError);
                    // A finished delivery needs 100 percent, a Completed or
                    // CompletedWithRejections status and the Delivery stage together. Example:
                    // Completed at 100 in the Validation stage fails this test and falls to the
                    // next one.
                    if (objMemberAndContResponse.intPercentageCompletion == 100 &&
                        (objMemberAndContResponse.strStatus == "Completed" || objMemberAndContResponse.strStatus == "CompletedWithRejections") &&
                        objMemberAndContResponse.strStage == "Delivery")
                    {
                        // The row's message type is cast to the submission type, which tells
                        // UpdateMembershipAndContributionStatus which records to mark.
                        if (UpdateMembershipAndContributionStatus(drwPensionSyncTransaction.lngPKPensionSyncTransaction, 
                            (GalneRen.Pensions.Enums.PensionSyncSubmissionType)drwPensionSyncTransaction.lngenmMessageType, ref rlsBLLError) == false)
                        {
                            blnResult = false;
                            objBLLMessage.MessageDescription = "The submission was successful, but an error occurred updating the status of the submitted records. Please contact TALMEVIK Support immediately!";
                            objBLLMessage.MessageLocation = "GetPensionSyncJobStatus";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                            rlsBLLError.Add(objBLLMessage);
                        }
                        else
                        {
                            // blnResult becomes the leaver update result, but the success message
                            // below is added whatever that result was, provided the job's
                            // submission view row is found.
                            blnResult = UpdateLeaversSubmissionFlagToSubmitted(drwPensionSyncTransaction.lngPKPensionSyncTransaction, ref rlsBLLError);

                            if (objBLLPensionFund.GetPensionProviderAPISubmissionByJobId(drwPensionSyncTransaction.strJobId, ref dtbPensionProviderAPISubmission) == true)
                            {
                                objBLLMessage.MessageDescription = "Submission processed succesfully.";
                                objBLLMessage.MessageLocation = "Company: " + dtbPensionProviderAPISubmission[0].strCompanyName +
                                    " | Job Id: " + drwPensionSyncTransaction.strJobId; ;
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Success;
                                rlsBLLError.Add(objBLLMessage);
                            }
                        }
                    }
                    else if (IsDoNotDeliverToEndPoint() == true &&
                        objMemberAndContResponse.intPercentageCompletion == 100 &&
                        objMemberAndContResponse.strStatus == "Completed" &&
                        objMemberAndContResponse.strStage == "Validation")
                    {
                        // Reached only when IsDoNotDeliverToEndPoint is true and the job completed
                        // at 100 percent in the Validation stage, meaning it was validated but not
                        // delivered; the same marking steps run as for a delivered job.
                        if (UpdateMembershipAndContributionStatus(drwPensionSyncTransaction.lngPKPensionSyncTransaction, 
                            (GalneRen.Pensions.Enums.PensionSyncSubmissionType)drwPensionSyncTransaction.lngenmMessageType, ref rlsBLLError) == false)
                        {
                            blnResult = false;
                            objBLLMessage.MessageDescription = "The submission was successful, but an error occurred updating the status of the submitted records. Please contact TALMEVIK Support immediately!";
                            objBLLMessage.MessageLocation = "GetPensionSyncJobStatus";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                            rlsBLLError.Add(objBLLMessage);
                        }
                        else
                        {
                            blnResult = UpdateLeaversSubmissionFlagToSubmitted(drwPensionSyncTransaction.lngPKPensionSyncTransaction, ref rlsBLLError);

                            // Unlike the delivered branch, the success message here depends on the
                            // leaver update having succeeded.
                            if (blnResult)
                            {
                                if (objBLLPensionFund.GetPensionProviderAPISubmissionByJobId(drwPensionSyncTransaction.strJobId, ref dtbPensionProviderAPISubmission) == true)
                                {
                                    objBLLMessage.MessageDescription = "Test submission processed succesfully.";
                                    objBLLMessage.MessageLocation = "Company: " + dtbPensionProviderAPISubmission[0].strCompanyName +
                                        " | Job Id: " + drwPensionSyncTransaction.strJobId; ;
                                    objBLLMessage.MessageType = clsEnum.enmMessageType.Success;
                                    rlsBLLError.Add(objBLLMessage);
                                }
                            }
                        }
                    }
                }
                else
                {
                    // Only this message is added when the row cannot be loaded; the status checks
                    // below still run.
                    objBLLMessage.MessageDescription = "Error retrieving current transaction record";
                    objBLLMessage.MessageLocation = "GetPensionSyncJobStatus";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }

                // These checks run whatever happened above, so an error status fetches the error
                // report and forces false even after the row was updated.
                if (objMemberAndContResponse.strStatus == "Errored" || objMemberAndContResponse.strStatus == "ValidationError"
                    || objMemberAndContResponse.strStatus == "DeliveryError")
                {
                    GetPensionSyncErrors(vstrJobId, ref rlsBLLError);
                    blnResult = false;
                }

                // Adds the status text itself as an Error message on a fresh object, so the
                // message added earlier is not altered, and returns false.
                if (objMemberAndContResponse.strStatus == "DeliveryResponseProcessingError" ||
                    objMemberAndContResponse.strStatus == "DeliveryResponseUnavailable")
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = objMemberAndContResponse.strStatus;
                    objBLLMessage.MessageLocation = "GetPensionSyncJobStatus";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    blnResult = false;
                }

                // Waiting statuses are added as Success-type messages, yet the method still
                // returns false for them.
                if (objMemberAndContResponse.strStatus == "AuthorizationRequired" ||
                    objMemberAndContResponse.strStatus == "AuthorizationPending" || 
                    objMemberAndContResponse.strStatus == "DeliveryResponsePending")
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageDescription = objMemberAndContResponse.strStatus;
                    objBLLMessage.MessageLocation = "GetPensionSyncJobStatus";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Success;
                    rlsBLLError.Add(objBLLMessage);
                    blnResult = false;
                }
                

            }
            catch (IOException objIOExcep)
            {
                blnResult = false;
                throw objIOExcep;
            }
            catch (Exception objExcep)
            {
                blnResult = false;
                throw objExcep;
            }
            return blnResult;
        }

        /// <summary>
        /// Loads the employees tied to the transaction key through
        /// GetRowsByFKPensionSyncTransactionWhereLeaverSubmitted, sets
        /// blnLeaverSubmittedToPensionSync on each and updates them one by one. The result reflects
        /// only the last row's update. With no rows found it returns true.
        /// </summary>
        private bool UpdateLeaversSubmissionFlagToSubmitted(int vintPKPensionSyncTransaction,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsEmployee objBLLEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtbEmployee = new dstEmployee.tblEmployeeDataTable();
            try
            {
                if (objBLLEmployee.GetRowsByFKPensionSyncTransactionWhereLeaverSubmitted(vintPKPensionSyncTransaction, ref dtbEmployee) == true)
                {
                    foreach(dstEmployee.tblEmployeeRow drwEmployee in dtbEmployee.Rows)
                    {
                        drwEmployee.blnLeaverSubmittedToPensionSync = true;
                        blnResult = objBLLEmployee.UpdateRow(drwEmployee, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception objExcep)
            {
                blnResult = false;
                throw objExcep;
            }
            return blnResult;
        }

        /// <summary>
        /// Fetches the error report for a job from the sandbox or live host, chosen by the same two
        /// checks as GetPensionSyncJobStatus. It deserializes the reply into ErrorReportType and
        /// passes it to WriteErrorsIntoBllErrorsList, which receives rlsBLLError. Returns false
        /// when the request fails or the reply cannot be read.
        /// </summary>
        private bool GetPensionSyncErrors( string vstrJobId,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnResult = true;
            clsPensionSyncHelper objHelper = new clsPensionSyncHelper();
            NorteTor.PensionSync.ErrorReportType objErrorReport = new ErrorReportType();
            string strResult = "";

            string strURI = "";
            GalneRen.clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objBLLConfig = new clsConfiguration();
            try
            {
                if (objGeneric.IsTalmevikDeveloper() && objBLLConfig.GetFeatureSet() == GalneRen.Generic.Enums.FeatureSet.Development)
                {
                    strURI = "https://sandboxapi.pensionsync.com/api/job/error/" + vstrJobId;
                }
                else
                {
                    strURI = "https://api.pensionsync.com/api/job/error/" + vstrJobId;
                }
                blnResult = objHelper.SubmitPensionSyncRequest(strURI, "GET", "", "application/xml",
                    "Job ID: " + vstrJobId, ref strResult, ref rlsBLLError);
                // Nothing is parsed when the request fails; blnResult then carries that failure
                // out.
                if (blnResult)
                {
                    System.Xml.Serialization.XmlSerializer objXmlSerializer =
                        new XmlSerializer(typeof(NorteTor.PensionSync.ErrorReportType));

                    using (TextReader strXmlObject = new StringReader(strResult))
                    {
                        objErrorReport =
                         (NorteTor.PensionSync.ErrorReportType)objXmlSerializer.Deserialize(strXmlObject);
                        WriteErrorsIntoBllErrorsList(objErrorReport, ref rlsBLLError);
                    }
                }
            }
            catch (InvalidOperationException)
            {
                // XmlSerializer.Deserialize reports malformed or unexpected XML as
                // InvalidOperationException; rather than rethrowing, the raw reply is saved to a
                // text file and a Critical Error message pointing to it is added.
                string strPath = clsIO.ReturnApplicationXMLPath();
                // strFilename is built only for the message text; SaveTextFile below gets the
                // folder and a name computed again from the same unpadded parts, so for example
                // 9:05:07 gives the time part 957.
                string strFilename = strPath + "\\Pension Sync Errors\\ErrorResponse" + DateTime.Now.Year + "-" +
                             DateTime.Now.Month + "-" + DateTime.Now.Day + "_" +
                             DateTime.Now.Hour + DateTime.Now.Minute + DateTime.Now.Second + ".txt";

                List<string> lsText = new List<string>();
                List<GalneRen.Generic.clsMessage> lsErrorMessages = new List<GalneRen.Generic.clsMessage>();

                // The whole raw reply is written as a single entry; any write errors collect in
                // lsErrorMessages and are not copied into rlsBLLError.
                lsText.Add(strResult);
                GalneRen.Generic.clsIO.SaveTextFile((strPath + "\\Pension Sync Errors\\"), "ErrorResponse" + DateTime.Now.Year + "-" +
                    DateTime.Now.Month + "-" + DateTime.Now.Day + "_" +
                    DateTime.Now.Hour + DateTime.Now.Minute + DateTime.Now.Second,
                    GalneRen.Generic.Enums.FileExtension.TXT, lsText, ref lsErrorMessages);

                clsBLLMessage objBLLMessage = new clsBLLMessage();
                objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                objBLLMessage.MessageTitle = "Critical Error";
                objBLLMessage.MessageDescription = "Could not read error response. To view response go to: " +
                    strFilename;
                objBLLMessage.MessageLocation = "Pension Sync Errors";
                rlsBLLError.Add(objBLLMessage);
                blnResult = false;
            }
            catch (Exception objExcep)
            {
                blnResult = false;
                throw objExcep;
            }
            return blnResult;
        }
    }
}
