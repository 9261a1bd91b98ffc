/*
 * Moves employee data between a portal view (dstxPortalEmployee) and the local employee table
 * (dstEmployee). The Get methods each build a new clsDALPortalEmployee, hand it the caller's typed
 * table by ref to fill, and return its boolean, rethrowing any exception. SavePortalEmployee opens
 * its own connection and transaction. It loads the local row named by the portal row's
 * lngPKEmployee or builds a new one, copies the portal values across with
 * TransferPortalEmployeeValuesToEmployee, saves, then commits or rolls back. UpdateEmployeeWPK
 * goes the other way, stamping a returned portal key and the Sent status onto the local row, while
 * messages for the caller build up in a ref list.
 */
using DORVAVO;
using DORVAVO.Datasets.Extended;

using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO.Datasets.Standard;
using BRASAVEL.Classes.WebAPI.Responses;
using GalneRen.Portal;
using System.Data.SqlClient;


namespace BRASAVEL
{
    /// <summary>
    /// Keeps no fields. Every method creates the helper objects it needs, so one instance can serve
    /// any number of calls and no call depends on an earlier one.
    /// </summary>
    public class clsPortalEmployee
    {
        /// <summary>
        /// Fills rdtPortalEmployee with the portal row whose key is vintPK by delegating to
        /// SelectRow, and returns what SelectRow returns. Any exception reaches the caller, so the
        /// false set in the catch blocks is never what the caller sees.
        /// </summary>
        public bool GetPortalEmployeeRow(int vintPK, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool Success = true;

            // A fresh data-access object per call; nothing is cached between calls.
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                // The table is passed by ref, so the rows the data layer loads are visible to the
                // caller through the same argument.
                Success = objDALPortalEmployee.SelectRow(vintPK, ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                // Rethrows the caught exception object. The SqlException handler and the general
                // handler do the same thing, so a failure of either kind surfaces to the caller as
                // an exception, not as a false return.
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }

        /// <summary>
        /// Loads every row that the data layer's SelectRows returns into the caller's table, with
        /// no filter applied at this level, and returns the data layer's result or throws.
        /// </summary>
        public bool GetPortalEmployeeRows(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool Success = true;

            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                Success = objDALPortalEmployee.SelectRows(ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }

        /// <summary>
        /// Passes the status value straight to SelectRowsPendingUpload, so which rows count as
        /// pending for a given status is decided in the data layer, not here.
        /// </summary>
        public bool GetPortalEmployeeRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool Success = true;

            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                Success = objDALPortalEmployee.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }


        /// <summary>
        /// Handles one upload result: intLocalID picks the local employee row, and intWPK is the
        /// portal key to record on it. Returns true only when the row was found and its update
        /// saved. When GetEmployeeRow reports no row, the result is queued through clsTempWPKUpdate
        /// and false is returned, whatever that save did.
        /// </summary>
        public bool UpdateEmployeeWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool succ = false;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee = dtEmployee.NewtblEmployeeRow();

            // clsEmployee reads the local row here; a second instance inside
            // SetRecordAsSubmittedToPortal writes it back.
            clsEmployee objEmployee = new clsEmployee();
            // Only used when the local row cannot be loaded.
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();

            //get the row to apply changes
            if (objEmployee.GetEmployeeRow(objResult.intLocalID, ref dtEmployee))
            {
                // Only reached when GetEmployeeRow reports success, which
                // SetRecordAsSubmittedToPortal relies on because it reads row 0 without checking
                // the row count.
                succ = SetRecordAsSubmittedToPortal(objResult, dtEmployee, ref lsBLLMessage);
            }
            else //save to temp table to process later
            {
                // The literal "Employee" goes with the result so the queued entry is tied to this
                // table; succ stays false on this path.
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "Employee", ref lsBLLMessage);
            }

            return succ;
        }

        /// <summary>
        /// Writes the portal key from objResult.intWPK and the Sent status onto the first row of
        /// dtEmployee, saves it through clsEmployee.UpdateRow, and returns that call's result.
        /// Requires at least one row: on an empty table, dtEmployee[0] throws
        /// IndexOutOfRangeException.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstEmployee.tblEmployeeDataTable dtEmployee, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstEmployee.tblEmployeeRow drEmployee = dtEmployee.NewtblEmployeeRow();

            clsEmployee objEmployee = new clsEmployee();

            //update the WPK if the match does actually exist in the Portal table
            drEmployee = dtEmployee[0];
            // Stored in lngWPKEmployee, the same column SavePortalEmployee later compares with the
            // portal row's key before allowing an overwrite.
            drEmployee.lngWPKEmployee = objResult.intWPK;

            // The enum is cast to long and then to int, so the column holds the enum's numeric
            // value; renumbering PortalRowStatus changes what is stored and what earlier rows
            // mean.
            long lngPortalRowStatus = (long)GalneRen.Portal.Enums.PortalRowStatus.Sent;
            drEmployee.lngenmPortalRowStatus = (int)lngPortalRowStatus;

            // UpdateRow receives the message list by ref, so any messages it adds reach the caller
            // of UpdateEmployeeWPK.
            return objEmployee.UpdateRow(drEmployee, ref lsBLLMessage);
        }

        /// <summary>
        /// Copies the portal row's columns onto the local row one by one, replacing each database
        /// null with a fixed default: 0 for integer fields, an empty string for text, false for
        /// flags, 0.00 for doubles, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. The
        /// destination's lngPKEmployee is not written, so an existing local row keeps its own key.
        /// Returns true or throws.
        /// </summary>
        public bool TransferPortalEmployeeValuesToEmployee(ref dstxPortalEmployee.vwPortalEmployeeRow rdrEmployeePortal, ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            bool Success = true;
            try
            {
                // IsNull takes the column name as a string, so each name here must exist in the
                // portal view; a name that matches no column makes IsNull throw instead of
                // returning false.
                if (rdrEmployeePortal.IsNull("lngFKCompany"))
                {
                    // A null key becomes 0, so after the copy the local column never holds a
                    // database null.
                    rdrEmployee.lngFKCompany = 0;
                }
                else
                {
                    rdrEmployee.lngFKCompany = rdrEmployeePortal.lngFKCompany;
                }
                if (rdrEmployeePortal.IsNull("lngFKBankAccount"))
                {
                    rdrEmployee.lngFKBankAccount = 0;
                }
                else
                {
                    rdrEmployee.lngFKBankAccount = rdrEmployeePortal.lngFKBankAccount;
                }
                if (rdrEmployeePortal.IsNull("lngFKDivision"))
                {
                    rdrEmployee.lngFKDivision = 0;
                }
                else
                {
                    rdrEmployee.lngFKDivision = rdrEmployeePortal.lngFKDivision;
                }
                if (rdrEmployeePortal.IsNull("lngFKDepartment"))
                {
                    rdrEmployee.lngFKDepartment = 0;
                }
                else
                {
                    rdrEmployee.lngFKDepartment = rdrEmployeePortal.lngFKDepartment;
                }
                if (rdrEmployeePortal.IsNull("lngFKLocation"))
                {
                    rdrEmployee.lngFKLocation = 0;
                }
                else
                {
                    rdrEmployee.lngFKLocation = rdrEmployeePortal.lngFKLocation;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUTitle"))
                {
                    rdrEmployee.lngFKLUTitle = 0;
                }
                else
                {
                    // Lookup keys are read through the untyped indexer and unboxed with (int).
                    // Unboxing needs the stored object to be exactly an int, so a long or short
                    // column type in the view would throw InvalidCastException here; the same
                    // holds for the other (int) casts below.
                    rdrEmployee.lngFKLUTitle = (int)rdrEmployeePortal["lngFKLUTitle"];
                }
                if (rdrEmployeePortal.IsNull("lngFKLUNICode"))
                {
                    rdrEmployee.lngFKLUNICode = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUNICode = (int)rdrEmployeePortal["lngFKLUNICode"];
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPayrollStatus"))
                {
                    rdrEmployee.lngFKLUPayrollStatus = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPayrollStatus = (int)rdrEmployeePortal["lngFKLUPayrollStatus"];
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPaymentMethod"))
                {
                    rdrEmployee.lngFKLUPaymentMethod = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPaymentMethod = (int)rdrEmployeePortal["lngFKLUPaymentMethod"];
                }
                if (rdrEmployeePortal.IsNull("strStaffNo"))
                {
                    // Text columns fall back to an empty string, so after the copy, code reading
                    // the local row cannot tell a missing value from a blank one.
                    rdrEmployee.strStaffNo = "";
                }
                else
                {
                    rdrEmployee.strStaffNo = rdrEmployeePortal.strStaffNo;
                }
                if (rdrEmployeePortal.IsNull("strSurname"))
                {
                    rdrEmployee.strSurname = "";
                }
                else
                {
                    rdrEmployee.strSurname = rdrEmployeePortal.strSurname;
                }
                if (rdrEmployeePortal.IsNull("strForenames"))
                {
                    rdrEmployee.strForenames = "";
                }
                else
                {
                    rdrEmployee.strForenames = rdrEmployeePortal.strForenames;
                }
                if (rdrEmployeePortal.IsNull("lngGender"))
                {
                    rdrEmployee.lngGender = 0;
                }
                else
                {
                    rdrEmployee.lngGender = rdrEmployeePortal.lngGender;
                }
                if (rdrEmployeePortal.IsNull("strEmailAddress"))
                {
                    rdrEmployee.strEmailAddress = "";
                }
                else
                {
                    rdrEmployee.strEmailAddress = rdrEmployeePortal.strEmailAddress;
                }
                if (rdrEmployeePortal.IsNull("strAddress1"))
                {
                    rdrEmployee.strAddress1 = "";
                }
                else
                {
                    rdrEmployee.strAddress1 = rdrEmployeePortal.strAddress1;
                }
                if (rdrEmployeePortal.IsNull("strAddress2"))
                {
                    rdrEmployee.strAddress2 = "";
                }
                else
                {
                    rdrEmployee.strAddress2 = rdrEmployeePortal.strAddress2;
                }
                if (rdrEmployeePortal.IsNull("strAddress3"))
                {
                    rdrEmployee.strAddress3 = "";
                }
                else
                {
                    rdrEmployee.strAddress3 = rdrEmployeePortal.strAddress3;
                }
                if (rdrEmployeePortal.IsNull("strAddress4"))
                {
                    rdrEmployee.strAddress4 = "";
                }
                else
                {
                    rdrEmployee.strAddress4 = rdrEmployeePortal.strAddress4;
                }
                if (rdrEmployeePortal.IsNull("strPostcode"))
                {
                    rdrEmployee.strPostcode = "";
                }
                else
                {
                    rdrEmployee.strPostcode = rdrEmployeePortal.strPostcode;
                }
                if (rdrEmployeePortal.IsNull("strPhoneNumber"))
                {
                    rdrEmployee.strPhoneNumber = "";
                }
                else
                {
                    rdrEmployee.strPhoneNumber = rdrEmployeePortal.strPhoneNumber;
                }
                if (rdrEmployeePortal.IsNull("lngMaritalStatus"))
                {
                    rdrEmployee.lngMaritalStatus = 0;
                }
                else
                {
                    rdrEmployee.lngMaritalStatus = rdrEmployeePortal.lngMaritalStatus;
                }
                if (rdrEmployeePortal.IsNull("dtmDOB"))
                {
                    // Dates use the shared sentinel clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    // instead of null; code reading these local dates must compare with that
                    // constant to detect an unset date. Every date column below follows the same
                    // rule.
                    rdrEmployee.dtmDOB = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDOB = rdrEmployeePortal.dtmDOB;
                }
                if (rdrEmployeePortal.IsNull("dtmJoinDate"))
                {
                    rdrEmployee.dtmJoinDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmJoinDate = rdrEmployeePortal.dtmJoinDate;
                }
                if (rdrEmployeePortal.IsNull("dtmLeaveDate"))
                {
                    rdrEmployee.dtmLeaveDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmLeaveDate = rdrEmployeePortal.dtmLeaveDate;
                }
                if (rdrEmployeePortal.IsNull("blnDirector"))
                {
                    // As with every column here, a null in the portal overwrites whatever the
                    // existing local row held; for flags that means an earlier true becomes false.
                    rdrEmployee.blnDirector = false;
                }
                else
                {
                    rdrEmployee.blnDirector = rdrEmployeePortal.blnDirector;
                }
                if (rdrEmployeePortal.IsNull("dtmDirectorDate"))
                {
                    rdrEmployee.dtmDirectorDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDirectorDate = rdrEmployeePortal.dtmDirectorDate;
                }
                if (rdrEmployeePortal.IsNull("blnApplyDirectorNIRules"))
                {
                    rdrEmployee.blnApplyDirectorNIRules = false;
                }
                else
                {
                    rdrEmployee.blnApplyDirectorNIRules = rdrEmployeePortal.blnApplyDirectorNIRules;
                }
                if (rdrEmployeePortal.IsNull("strCurTaxCode"))
                {
                    rdrEmployee.strCurTaxCode = "";
                }
                else
                {
                    rdrEmployee.strCurTaxCode = rdrEmployeePortal.strCurTaxCode;
                }
                if (rdrEmployeePortal.IsNull("blnCumulativeTaxBasis"))
                {
                    rdrEmployee.blnCumulativeTaxBasis = false;
                }
                else
                {
                    rdrEmployee.blnCumulativeTaxBasis = rdrEmployeePortal.blnCumulativeTaxBasis;
                }
                if (rdrEmployeePortal.IsNull("strNINumber"))
                {
                    rdrEmployee.strNINumber = "";
                }
                else
                {
                    rdrEmployee.strNINumber = rdrEmployeePortal.strNINumber;
                }
                if (rdrEmployeePortal.IsNull("dblPayRate"))
                {
                    rdrEmployee.dblPayRate = 0.00;
                }
                else
                {
                    rdrEmployee.dblPayRate = Convert.ToDouble(rdrEmployeePortal.decPayRate);
                }
                if (rdrEmployeePortal.IsNull("blnSalaried"))
                {
                    rdrEmployee.blnSalaried = false;
                }
                else
                {
                    rdrEmployee.blnSalaried = rdrEmployeePortal.blnSalaried;
                }
                if (rdrEmployeePortal.IsNull("dtmPayDate"))
                {
                    rdrEmployee.dtmPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmPayDate = rdrEmployeePortal.dtmPayDate;
                }
                if (rdrEmployeePortal.IsNull("dblStdHours"))
                {
                    rdrEmployee.dblStdHours = 00.00;
                }
                else
                {
                    rdrEmployee.dblStdHours = Convert.ToDouble(rdrEmployeePortal.decStdHours);
                }
                if (rdrEmployeePortal.IsNull("blnStudentLoan"))
                {
                    rdrEmployee.blnStudentLoan = false;
                }
                else
                {
                    rdrEmployee.blnStudentLoan = rdrEmployeePortal.blnStudentLoan;
                }
                if (rdrEmployeePortal.IsNull("blnHolidayHours"))
                {
                    rdrEmployee.blnHolidayHours = false;
                }
                else
                {
                    rdrEmployee.blnHolidayHours = rdrEmployeePortal.blnHolidayHours;
                }
                if (rdrEmployeePortal.IsNull("dblHolsAllowance"))
                {
                    rdrEmployee.dblHolsAllowance = 0.00;
                }
                else
                {
                    rdrEmployee.dblHolsAllowance = Convert.ToDouble(rdrEmployeePortal.decHolsAllowance);
                }
                if (rdrEmployeePortal.IsNull("dblHolsTaken"))
                {
                    rdrEmployee.dblHolsTaken = 0.00;
                }
                else
                {
                    rdrEmployee.dblHolsTaken = Convert.ToDouble(rdrEmployeePortal.decHolsTaken);
                }
                if (rdrEmployeePortal.IsNull("dblP45GP"))
                {
                    rdrEmployee.dblP45GP = 0.00;
                }
                else
                {
                    rdrEmployee.dblP45GP = Convert.ToDouble(rdrEmployeePortal.decP45GP);
                }
                if (rdrEmployeePortal.IsNull("dblP45Tax"))
                {
                    rdrEmployee.dblP45Tax = 0.00;
                }
                else
                {
                    rdrEmployee.dblP45Tax = Convert.ToDouble(rdrEmployeePortal.decP45Tax);
                }

                if (rdrEmployeePortal.IsNull("dblSalary"))
                {
                    rdrEmployee.dblSalary = 0.00;
                }
                else
                {
                    rdrEmployee.dblSalary = Convert.ToDouble(rdrEmployeePortal.decSalary);
                }
                if (rdrEmployeePortal.IsNull("strIRPRNumber"))
                {
                    rdrEmployee.strIRPRNumber = "";
                }
                else
                {
                    rdrEmployee.strIRPRNumber = rdrEmployeePortal.strIRPRNumber;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPayFrequency"))
                {
                    rdrEmployee.lngFKLUPayFrequency = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPayFrequency = (int)rdrEmployeePortal["lngFKLUPayFrequency"];
                }
                if (rdrEmployeePortal.IsNull("dblSubContractorUTR"))
                {
                    rdrEmployee.dblSubContractorUTR = 0.00;
                }
                else
                {
                    rdrEmployee.dblSubContractorUTR = Convert.ToDouble(rdrEmployeePortal.dblSubContractorUTR);
                }
                if (rdrEmployeePortal.IsNull("strTradingName"))
                {
                    rdrEmployee.strTradingName = "";
                }
                else
                {
                    rdrEmployee.strTradingName = rdrEmployeePortal.strTradingName;
                }
                if (rdrEmployeePortal.IsNull("strCompanyRegistrationNumber"))
                {
                    rdrEmployee.strCompanyRegistrationNumber = "";
                }
                else
                {
                    rdrEmployee.strCompanyRegistrationNumber = rdrEmployeePortal.strCompanyRegistrationNumber;
                }
                if (rdrEmployeePortal.IsNull("strSubcontractorVerificationNumber"))
                {
                    rdrEmployee.strSubcontractorVerificationNumber = "";
                }
                else
                {
                    rdrEmployee.strSubcontractorVerificationNumber = rdrEmployeePortal.strSubcontractorVerificationNumber;
                }
                if (rdrEmployeePortal.IsNull("lngTaxTreatment"))
                {
                    rdrEmployee.lngTaxTreatment = 0;
                }
                else
                {
                    rdrEmployee.lngTaxTreatment = rdrEmployeePortal.lngTaxTreatment;
                }
                if (rdrEmployeePortal.IsNull("strCISCorrelationID"))
                {
                    rdrEmployee.strCISCorrelationID = "";
                }
                else
                {
                    rdrEmployee.strCISCorrelationID = rdrEmployeePortal.strCISCorrelationID;
                }
                if (rdrEmployeePortal.IsNull("strCISStatus"))
                {
                    rdrEmployee.strCISStatus = "";
                }
                else
                {
                    rdrEmployee.strCISStatus = rdrEmployeePortal.strCISStatus;
                }
                if (rdrEmployeePortal.IsNull("strCISError"))
                {
                    rdrEmployee.strCISError = "";
                }
                else
                {
                    rdrEmployee.strCISError = rdrEmployeePortal.strCISError;
                }
                if (rdrEmployeePortal.IsNull("lngBusinessType"))
                {
                    rdrEmployee.lngBusinessType = 0;
                }
                else
                {
                    rdrEmployee.lngBusinessType = rdrEmployeePortal.lngBusinessType;
                }
                if (rdrEmployeePortal.IsNull("dblPartnershipUTR"))
                {
                    rdrEmployee.dblPartnershipUTR = 0.00;
                }
                else
                {
                    rdrEmployee.dblPartnershipUTR = Convert.ToDouble(rdrEmployeePortal.dblPartnershipUTR);
                }
                if (rdrEmployeePortal.IsNull("strPartnershipName"))
                {
                    rdrEmployee.strPartnershipName = "";
                }
                else
                {
                    rdrEmployee.strPartnershipName = rdrEmployeePortal.strPartnershipName;
                }
                if (rdrEmployeePortal.IsNull("blnSubcontractor"))
                {
                    rdrEmployee.blnSubcontractor = false;
                }
                else
                {
                    rdrEmployee.blnSubcontractor = rdrEmployeePortal.blnSubcontractor;
                }
                if (rdrEmployeePortal.IsNull("strHRVerificatioNo"))
                {
                    rdrEmployee.strHRVerificatioNo = "";
                }
                else
                {
                    rdrEmployee.strHRVerificatioNo = rdrEmployeePortal.strHRVerificatioNo;
                }
                if (rdrEmployeePortal.IsNull("strPhoneNumber2"))
                {
                    rdrEmployee.strPhoneNumber2 = "";
                }
                else
                {
                    rdrEmployee.strPhoneNumber2 = rdrEmployeePortal.strPhoneNumber2;
                }
                if (rdrEmployeePortal.IsNull("strPassportNo"))
                {
                    rdrEmployee.strPassportNo = "";
                }
                else
                {
                    rdrEmployee.strPassportNo = rdrEmployeePortal.strPassportNo;
                }

                if (rdrEmployeePortal.IsNull("strForeignCountry"))
                {
                    rdrEmployee.strForeignCountry = "";
                }
                else
                {
                    rdrEmployee.strForeignCountry = rdrEmployeePortal.strForeignCountry;
                }
                if (rdrEmployeePortal.IsNull("blnIrregularPayment"))
                {
                    rdrEmployee.blnIrregularPayment = false;
                }
                else
                {
                    rdrEmployee.blnIrregularPayment = rdrEmployeePortal.blnIrregularPayment;
                }
                if (rdrEmployeePortal.IsNull("strNormalHoursWorked"))
                {
                    rdrEmployee.strNormalHoursWorked = "";
                }
                else
                {
                    rdrEmployee.strNormalHoursWorked = rdrEmployeePortal.strNormalHoursWorked;
                }
                if (rdrEmployeePortal.IsNull("dtmWorkerPostponeDate"))
                {
                    rdrEmployee.dtmWorkerPostponeDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmWorkerPostponeDate = rdrEmployeePortal.dtmWorkerPostponeDate;
                }
                if (rdrEmployeePortal.IsNull("dtmJobholderOptOut"))
                {
                    rdrEmployee.dtmJobholderOptOut = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmJobholderOptOut = rdrEmployeePortal.dtmJobholderOptOut;
                }
                if (rdrEmployeePortal.IsNull("dtmOptInEnrolment"))
                {
                    rdrEmployee.dtmOptInEnrolment = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmOptInEnrolment = rdrEmployeePortal.dtmOptInEnrolment;
                }
                if (rdrEmployeePortal.IsNull("lngAECategory"))
                {
                    rdrEmployee.lngAECategory = 0;
                }
                else
                {
                    rdrEmployee.lngAECategory = rdrEmployeePortal.lngAECategory;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPensionSchemeType"))
                {
                    rdrEmployee.lngFKLUPensionSchemeType = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPensionSchemeType = (int)rdrEmployeePortal["lngFKLUPensionSchemeType"];
                }
                if (rdrEmployeePortal.IsNull("blnExludedFromAE"))
                {
                    rdrEmployee.blnExludedFromAE = false;
                }
                else
                {
                    rdrEmployee.blnExludedFromAE = rdrEmployeePortal.blnExludedFromAE;
                }
                if (rdrEmployeePortal.IsNull("blnEmpInQualifyingSchemePriorToStaging"))
                {
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = false;
                }
                else
                {
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = rdrEmployeePortal.blnEmpInQualifyingSchemePriorToStaging;
                }
                if (rdrEmployeePortal.IsNull("blnEJTriggeredDuringQualifyingPension"))
                {
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension = false;
                }
                else
                {
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension = rdrEmployeePortal.blnEJTriggeredDuringQualifyingPension;
                }
                if (rdrEmployeePortal.IsNull("dtmEmpPostponementEndDate"))
                {
                    rdrEmployee.dtmEmpPostponementEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmEmpPostponementEndDate = rdrEmployeePortal.dtmEmpPostponementEndDate;
                }
                if (rdrEmployeePortal.IsNull("dtmDateEmpLastOptedOut"))
                {
                    rdrEmployee.dtmDateEmpLastOptedOut = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDateEmpLastOptedOut = rdrEmployeePortal.dtmDateEmpLastOptedOut;
                }
                if (rdrEmployeePortal.IsNull("dtmDateEmpCeasedContribs"))
                {
                    rdrEmployee.dtmDateEmpCeasedContribs = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDateEmpCeasedContribs = rdrEmployeePortal.dtmDateEmpCeasedContribs;
                }
                if (rdrEmployeePortal.IsNull("blnAlreadyInQualifyingScheme"))
                {
                    rdrEmployee.blnAlreadyInQualifyingScheme = false;
                }
                else
                {
                    rdrEmployee.blnAlreadyInQualifyingScheme = rdrEmployeePortal.blnAlreadyInQualifyingScheme;
                }
                if (rdrEmployeePortal.IsNull("blnActiveAEPension"))
                {
                    rdrEmployee.blnActiveAEPension = false;
                }
                else
                {
                    rdrEmployee.blnActiveAEPension = rdrEmployeePortal.blnActiveAEPension;
                }
                if (rdrEmployeePortal.IsNull("strOptoutRef"))
                {
                    rdrEmployee.strOptoutRef = "";
                }
                else
                {
                    rdrEmployee.strOptoutRef = rdrEmployeePortal.strOptoutRef;
                }
                if (rdrEmployeePortal.IsNull("blnOldPayrollIDUnknown"))
                {
                    rdrEmployee.blnOldPayrollIDUnknown = false;
                }
                else
                {
                    rdrEmployee.blnOldPayrollIDUnknown = rdrEmployeePortal.blnOldPayrollIDUnknown;
                }
                if (rdrEmployeePortal.IsNull("dtmEJPostponementDate"))
                {
                    rdrEmployee.dtmEJPostponementDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmEJPostponementDate = rdrEmployeePortal.dtmEJPostponementDate;
                }
                if (rdrEmployeePortal.IsNull("blnPostponementLetterReceived"))
                {
                    rdrEmployee.blnPostponementLetterReceived = false;
                }
                else
                {
                    rdrEmployee.blnPostponementLetterReceived = rdrEmployeePortal.blnPostponementLetterReceived;
                }
                if (rdrEmployeePortal.IsNull("dtmContractualEnrolment"))
                {
                    rdrEmployee.dtmContractualEnrolment = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmContractualEnrolment = rdrEmployeePortal.dtmContractualEnrolment;
                }
                if (rdrEmployeePortal.IsNull("lngNOWPensionRecordType"))
                {
                    rdrEmployee.lngNOWPensionRecordType = 0;
                }
                else
                {
                    rdrEmployee.lngNOWPensionRecordType = rdrEmployeePortal.lngNOWPensionRecordType;
                }
                if (rdrEmployeePortal.IsNull("lngRetirementAge"))
                {
                    rdrEmployee.lngRetirementAge = 0;
                }
                else
                {
                    rdrEmployee.lngRetirementAge = rdrEmployeePortal.lngRetirementAge;
                }
                if (rdrEmployeePortal.IsNull("dtmAESchemeJoinDate"))
                {
                    rdrEmployee.dtmAESchemeJoinDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmAESchemeJoinDate = rdrEmployeePortal.dtmAESchemeJoinDate;
                }
                if (rdrEmployeePortal.IsNull("dtmAEEmployeeEligibleDate"))
                {
                    rdrEmployee.dtmAEEmployeeEligibleDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmAEEmployeeEligibleDate = rdrEmployeePortal.dtmAEEmployeeEligibleDate;
                }
                if (rdrEmployeePortal.IsNull("dblQualifyingEarnings"))
                {
                    rdrEmployee.dblQualifyingEarnings = 0.00;
                }
                else
                {
                    rdrEmployee.dblQualifyingEarnings = Convert.ToDouble(rdrEmployeePortal.decQualifyingEarnings);
                }
                if (rdrEmployeePortal.IsNull("dtmCategorisationDate"))
                {
                    rdrEmployee.dtmCategorisationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmCategorisationDate = rdrEmployeePortal.dtmCategorisationDate;
                }

                if (rdrEmployeePortal.IsNull("strVATNumber"))
                {
                    rdrEmployee.strVATNumber = "";
                }
                else
                {
                    rdrEmployee.strVATNumber = rdrEmployeePortal.strVATNumber;
                }
                // The portal key and row status are copied as well, so after a save the local row
                // carries the values the portal row had. For an existing row, SavePortalEmployee
                // checks the key before this copy runs.
                if (rdrEmployeePortal.IsNull("lngWPKEmployee"))
                {
                    rdrEmployee.lngWPKEmployee = 0;
                }
                else
                {
                    rdrEmployee.lngWPKEmployee = rdrEmployeePortal.lngWPKEmployee;
                }
                if (rdrEmployeePortal.IsNull("lngenmPortalRowStatus"))
                {
                    rdrEmployee.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrEmployee.lngenmPortalRowStatus = rdrEmployeePortal.lngenmPortalRowStatus;
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Both handlers rethrow, so a failed copy reaches the caller as an exception. The
                // destination row is then left filled only up to the column that failed.
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }

        /// <summary>
        /// Saves one portal employee into the local table inside its own transaction. A positive
        /// lngPKEmployee means the portal row is linked to a local row, which is loaded and
        /// overwritten; zero or less means a new local row is built, given defaults and foreign
        /// keys, and inserted. Returns false with a message when the linked row is missing or its
        /// portal key clashes, true after a commit, and false after a rollback. Exceptions roll
        /// back and rethrow.
        /// </summary>
        public bool SavePortalEmployee(dstxPortalEmployee.vwPortalEmployeeRow vdrPortalEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool Success = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployee objEmployee = new clsEmployee();
            clsConnection objConnection = new clsConnection();
            clsBLLMessage objBLLMessage;

            //Recipient
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee = dtEmployee.NewtblEmployeeRow();

            //Connection variables
            string ConnectionString = "";

            // Declared outside the try so the catch blocks can tell whether a transaction was
            // begun; it stays null if anything fails before BeginTransaction.
            SqlTransaction trnEmployee = null;
            // Receives the key SaveRow assigns; on inserts it becomes the parent key for the
            // related-table save.
            int intEmployeeKey = 0;
            int lngPKEmployee = 0;
            // Set only on the insert path, where it decides whether
            // SavePortalEmployeeRelatedTables runs after the main save.
            bool blnNotPreviouslySaved = false;

            try
            {
                // Fills ConnectionString through the ref argument; the connection below is built
                // from it.
                objConnection.GetConnectionString(ref ConnectionString);

                //Get a local sql connection agianst which to transact queries
                SqlConnection cnn = new SqlConnection(ConnectionString);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();

                //Start the transaction
                trnEmployee = cnn.BeginTransaction();
                // A command run on a connection with an open transaction must carry that
                // transaction. The connection and transaction are also passed by ref to SaveRow,
                // so its statements join the same unit of work.
                cmd.Transaction = trnEmployee; //Enrol the command into the transaction

                //Look for an existing Employee row and update it
                if (vdrPortalEmployee.lngPKEmployee > 0)
                {
                    // Serves as the local key on the update path; on the insert path it is set
                    // from intEmployeeKey after the save.
                    lngPKEmployee = vdrPortalEmployee.lngPKEmployee;
                    //Get the row to update               
                    objEmployee.GetEmployeeRow(lngPKEmployee, ref dtEmployee);

                    // The boolean that GetEmployeeRow returns is not used; the row count alone
                    // decides whether the linked local row still exists.
                    if (dtEmployee.Rows.Count > 0)
                    {
                        drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                        // A mismatch counts only when the local row already has a positive portal
                        // key. For example, local 0 and portal 57 copies and so links the row;
                        // local 57 and portal 57 copies; local 42 and portal 57 adds a Critical
                        // message and skips the save.
                        if (drEmployee.lngWPKEmployee != vdrPortalEmployee.lngWPKEmployee && drEmployee.lngWPKEmployee>0)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal Employee Keys do not match. ", clsEnum.enmMessageType.Critical));
                            Success = false;
                        }
                        else
                        {
                            // Overwrites the loaded row in place, so the save below writes the
                            // portal values over the local ones, including lngWPKEmployee and
                            // lngenmPortalRowStatus.
                            Success = TransferPortalEmployeeValuesToEmployee(ref vdrPortalEmployee, ref drEmployee);
                        }
                    }
                    else
                    {
                        //Register a warning
                        Success = false;
                        // The portal row points at a local key that no longer returns a row. The
                        // save is skipped, and a Warning naming the employee by forenames and
                        // surname is added instead.
                        objBLLMessage = new clsBLLMessage();
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                        objBLLMessage.MessageDescription = vdrPortalEmployee.strForenames + " " + vdrPortalEmployee.strSurname + " exists on QPortal but has been deleted from the payroll.";
                        rlsBLLMessage.Add(objBLLMessage);
                    }
                }//Add a new Employee row
                else
                {
                    // Marks the insert path. Below, a new row gets its defaults before the portal
                    // values are copied, and because the copy also writes strCurTaxCode, only
                    // blnQPayMode survives from the defaults. The copy returns true or throws, so
                    // Success here ends up as the result of SetEmployeeForeignKeys.
                    blnNotPreviouslySaved = true;
                    //Create a new Employee row
                    drEmployee = dtEmployee.NewtblEmployeeRow();

                    //Set the Pay defaults
                    SetDefaultsForNewEmployee(ref drEmployee);

                    //Copy the Portal Detail Onto the Clients Payroller software
                    Success = TransferPortalEmployeeValuesToEmployee(ref vdrPortalEmployee, ref drEmployee);

                    //Set the Employees Foreign Keys
                    Success = objEmployee.SetEmployeeForeignKeys(ref drEmployee);
                }

                //Save the Employee row
                if (Success)
                {
                    // SaveRow writes through the shared connection and transaction and returns the
                    // key it assigned in intEmployeeKey. When Success is already false, this block
                    // is skipped and nothing is committed; closing the connection below then
                    // discards the open transaction.
                    if (objEmployee.SaveRow(drEmployee, ref intEmployeeKey, ref rlsBLLMessage, ref cnn, ref trnEmployee))
                    {
                        // Only a newly inserted employee has its related tables saved, using the
                        // key SaveRow just returned. They run on the same transaction, so the
                        // commit below covers them too.
                        if ( blnNotPreviouslySaved )
                        {
                            //get the primary key for the next save
                            lngPKEmployee = intEmployeeKey;

                            //Save the 1 to many tables
                            Success = SavePortalEmployeeRelatedTables(lngPKEmployee, ref rlsBLLMessage, ref cnn, ref trnEmployee);

                        }

                        // The commit follows any SaveRow that returned true, and the method then
                        // reports true.
                        trnEmployee.Commit();
                        Success = true;
                    }
                    else
                    {
                        // SaveRow returned false, so everything written on this transaction is
                        // undone; any messages SaveRow added stay in rlsBLLMessage for the caller.
                        trnEmployee.Rollback();
                        Success = false;
                    }
                }

                // Reached only on paths that did not throw.
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // trnEmployee is null when the failure came before BeginTransaction, for example
                // if Open threw. Otherwise the work so far is rolled back before the exception is
                // rethrown.
                if (trnEmployee != null) trnEmployee.Rollback();
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                if (trnEmployee != null) trnEmployee.Rollback();
                Success = false;
                throw exc;
            }
            finally
            {

            }

            return Success;
        }

        /// <summary>
        /// Fire Off the save methods of all the 1 to many tables
        /// </summary>
        /// <param name="vintPKEmployee"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrnEmployee"></param>
        /// <returns>Success</returns>
        public bool SavePortalEmployeeRelatedTables(int vintPKEmployee, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnEmployee)
        {
            // Success stays true unless the try block throws, and that path rethrows, so a normal
            // return is always true.
            bool Success = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // The transaction belongs to the caller but is rolled back here before rethrowing,
                // so an exception in this method also undoes the main employee insert made on it.
                rtrnEmployee.Rollback();
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                rtrnEmployee.Rollback();
                Success = false;
                throw exc;
            }
            finally
            {

            }
            return Success;
        }

        /// <summary>
        /// Sets the fields a new local employee starts with: blnQPayMode true and the fixed
        /// tax-code literal below. Always returns true; the catch blocks only rethrow.
        /// </summary>
        public bool SetDefaultsForNewEmployee(ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            bool Success = true;
            try
            {

                rdrEmployee.blnQPayMode = true;
                // When TransferPortalEmployeeValuesToEmployee runs afterwards, as it does in
                // SavePortalEmployee, it writes this column again.
                rdrEmployee.strCurTaxCode = "1060L";
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                throw exc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return Success;
        }

        /// <summary>
        /// Gets rows Pending upload as PortalRowStatus - by Section
        /// </summary>
        /// <param name="enmPortalRowStatus"></param>
        /// <param name="rdtPortalEmployee"></param>
        /// <returns></returns>
        public bool GetPortalEmployeeRowsPendingUploadBySection(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            // Same pattern as the other readers: the status and vlngFKSection go unchanged to
            // SelectRowsPendingUploadBySection, and its result is returned.
            bool Success = true;

            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                Success = objDALPortalEmployee.SelectRowsPendingUploadBySection(enmPortalRowStatus, vlngFKSection, ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }
        /// <summary>
        /// Passes the status and vlngPKCompany to SelectRowsByCompany. Apart from which data-layer
        /// method it calls, it matches GetPortalEmployeeRowsPendingUploadByCompany below, so any
        /// difference between the two lies in the data layer.
        /// </summary>
        public bool GetPortalEmployeeRowsByCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngPKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool Success = true;

            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                Success = objDALPortalEmployee.SelectRowsByCompany(enmPortalRowStatus, vlngPKCompany, ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }

        /// <summary>
        /// Company-scoped form of GetPortalEmployeeRowsPendingUpload: both filters go to
        /// SelectRowsPendingUploadByCompany, and its result is returned or its exception rethrown.
        /// </summary>
        public bool GetPortalEmployeeRowsPendingUploadByCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool Success = true;

            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();

            try
            {
                Success = objDALPortalEmployee.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalEmployee);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                Success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                Success = false;
                throw exc;
            }
            return Success;
        }
    }
}
