#region __________________________________________________ USING STATEMENTS
//-----------------------------------------------------------------------
// Using Statements: Namespaces referenced by this class.
//-----------------------------------------------------------------------
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
#endregion __________________________________________________ USING STATEMENTS


namespace BRASAVEL
{
    public partial class clsEmployee
    {
        //In some cases, such as when getting or inserting a row, you must explicitly set every column
        //in the row to its default non-null value
        //

        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow rdrEmployee)
        {
            // blnRetValue starts true and is only returned when every assignment below completes;
            // a failure inside the try reaches the caller as a rethrown exception rather than as a
            // false return value.
            bool blnRetValue = true;

            try
            {

                // Foreign-key columns start at 0, so the row holds a non-null integer for each
                // link before the caller fills in real keys; the primary key lngPKEmployee is not
                // assigned here, and SaveRow later chooses insert or update from that column's
                // value.
                rdrEmployee.lngFKCompany = 0;
                rdrEmployee.lngFKBankAccount = 0;
                rdrEmployee.lngFKDivision = 0;
                rdrEmployee.lngFKDepartment = 0;
                rdrEmployee.lngFKLocation = 0;
                rdrEmployee.lngFKLUTitle = 0;
                rdrEmployee.lngFKLUNICode = 0;
                rdrEmployee.lngFKLUPayrollStatus = 0;
                rdrEmployee.lngFKLUPaymentMethod = 0;
                rdrEmployee.lngFKLUVPDBName = 0;
                // Flags default to false unless listed otherwise; blnQPayMode on the next line and
                // blnNoPostponement further down are the only two columns this method sets to
                // true.
                rdrEmployee.blnRecLock = false;
                rdrEmployee.blnQPayMode = true;
                // Text columns get the empty string rather than null, so later reads of these
                // properties return "" instead of failing on a null column.
                rdrEmployee.strStaffNo = "";
                rdrEmployee.strCostCode = "";
                rdrEmployee.strSurname = "";
                rdrEmployee.strForenames = "";
                rdrEmployee.strSalutation = "";
                // Coded integer columns such as gender and marital status start at 0, the same
                // numeric default used for the foreign keys above.
                rdrEmployee.lngGender = 0;
                rdrEmployee.strEmailAddress = "";
                rdrEmployee.strAddress1 = "";
                rdrEmployee.strAddress2 = "";
                rdrEmployee.strAddress3 = "";
                rdrEmployee.strAddress4 = "";
                rdrEmployee.strPostcode = "";
                rdrEmployee.strPhoneNumber = "";
                rdrEmployee.lngMaritalStatus = 0;
                // Date columns all take the single shared default from clsDefaultColumnValues
                // instead of null, so changing that constant changes the starting value of every
                // date column assigned in this method at once.
                rdrEmployee.dtmDOB = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmJoinDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmLeaveDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnDirector = false;
                rdrEmployee.dtmDirectorDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnApplyDirectorNIRules = false;
                rdrEmployee.blnClearDirectorBFNI = false;
                rdrEmployee.strCurTaxCode = "";
                rdrEmployee.blnCumulativeTaxBasis = false;
                rdrEmployee.lngCalculationType = 0;
                rdrEmployee.strNINumber = "";
                rdrEmployee.blnNIHoliday = false;
                rdrEmployee.blnNICodeChanged = false;
                rdrEmployee.blnProRataFirstPayment = false;
                rdrEmployee.lngProRataCalculationType = 0;
                // Numeric columns typed as double take 0 here, the same starting value as the
                // integer columns.
                rdrEmployee.dblProRataDaysWorked = 0;
                rdrEmployee.dblPayRate = 0;
                rdrEmployee.blnSalaried = false;
                rdrEmployee.dtmPayDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dblStdHours = 0;
                rdrEmployee.blnPayOvertime = false;
                rdrEmployee.blnStudentLoan = false;
                rdrEmployee.lngCurTaxPeriodWM = 0;
                rdrEmployee.lngCurTaxAtWM = 0;
                rdrEmployee.lngLastPayWM = 0;
                rdrEmployee.lngLastTaxWM = 0;
                rdrEmployee.lngLastPayStatus = 0;
                rdrEmployee.blnSSPAllowed = false;
                rdrEmployee.dtmSSPStartDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngSSPQualifyingDays = 0;
                rdrEmployee.blnHolidayHours = false;
                rdrEmployee.dblHolsAllowance = 0;
                rdrEmployee.dblHolsTaken = 0;
                rdrEmployee.dblHolidayGPPer = 0;
                rdrEmployee.blnPensWks = false;
                rdrEmployee.dblP45GP = 0;
                rdrEmployee.dblP45Tax = 0;
                rdrEmployee.blnPaid = false;
                rdrEmployee.blnIR35 = false;
                rdrEmployee.strNotes = "";
                rdrEmployee.blnLocked = false;
                rdrEmployee.dtmLockedDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strLockedBy = "";
                // Creation and modification dates are reset to the shared default like any other
                // date column; this method assigns no current timestamp.
                rdrEmployee.dtmCreationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmModificationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngStartPayWM = 0;
                rdrEmployee.dblSalary = 0;
                rdrEmployee.strIRPRNumber = "";
                rdrEmployee.lngNoWeeksSSP = 0;
                rdrEmployee.dtmLastPIWDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnHolCreditsChanged = false;
                rdrEmployee.blnHolDaysChanged = false;
                rdrEmployee.blnRecalcHolCredits = false;
                rdrEmployee.dblBFHolidayCreditsAccrued = 0;
                rdrEmployee.dblCFHolidayCreditsAccrued = 0;
                rdrEmployee.dblBFHolidayCreditsTaken = 0;
                rdrEmployee.dblCFHolidayCreditsTaken = 0;
                rdrEmployee.dblBFHolidayCreditsAdjustment = 0;
                rdrEmployee.dblCFHolidayCreditsAdjustment = 0;
                rdrEmployee.dtmStudentLoanStartDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngFKLUPayFrequency = 0;
                rdrEmployee.lngCityEmployeeCode = 0;
                rdrEmployee.blnP14P60Printed = false;
                rdrEmployee.blnIRRemittancePrinted = false;
                rdrEmployee.blnP60Printed = false;
                rdrEmployee.strEmailPassword = "";
                rdrEmployee.lngPaymentType = 0;
                rdrEmployee.blnFurtherPaymentToBeMade = false;
                rdrEmployee.blnP38Sdeclaration = false;
                rdrEmployee.dtmP45EnteredDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strP451CorrelationID = "";
                rdrEmployee.strP451Status = "";
                rdrEmployee.blnWNUDue = false;
                rdrEmployee.strWNUCorrelationID = "";
                rdrEmployee.strWNUStatus = "";
                rdrEmployee.blnUserDefinedFlag1 = false;
                rdrEmployee.blnUserDefinedFlag2 = false;
                rdrEmployee.blnUserDefinedFlag3 = false;
                rdrEmployee.blnUserDefinedFlag4 = false;
                rdrEmployee.blnUserDefinedFlag5 = false;
                rdrEmployee.strNewTaxCode = "";
                rdrEmployee.blnNewTaxCodeTaxBasis = false;
                rdrEmployee.dtmNewTaxCodeEffectiveDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmSLoanStopDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strP451Error = "";
                rdrEmployee.strWNUError = "";
                rdrEmployee.strOldStaffNo = "";
                // The UTR columns are held as doubles and start at 0 like the other amount
                // columns, even though they sit among the subcontractor text fields.
                rdrEmployee.dblSubContractorUTR = 0;
                rdrEmployee.strTradingName = "";
                rdrEmployee.strCompanyRegistrationNumber = "";
                rdrEmployee.strSubcontractorVerificationNumber = "";
                rdrEmployee.lngTaxTreatment = 0;
                rdrEmployee.strCISCorrelationID = "";
                rdrEmployee.strCISStatus = "";
                rdrEmployee.strCISError = "";
                rdrEmployee.lngBusinessType = 0;
                rdrEmployee.dblPartnershipUTR = 0;
                rdrEmployee.strPartnershipName = "";
                rdrEmployee.blnP6Details = false;
                rdrEmployee.blnSubcontractor = false;
                rdrEmployee.strHRVerificatioNo = "";
                rdrEmployee.dtmP453Received = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmP46Received = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnSpouseBereaved = false;
                rdrEmployee.strP46PenCorrId = "";
                rdrEmployee.strP46PenStatus = "";
                rdrEmployee.strP46PenError = "";
                rdrEmployee.blnResetHolidayCredits = false;
                rdrEmployee.dtmTUPE = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strPhoneNumber2 = "";
                rdrEmployee.blnApprentice = false;
                rdrEmployee.dtmEffectiveDateOfCurrentTaxCode = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnMigrationDone = false;
                rdrEmployee.strOldIRPRNo = "";
                rdrEmployee.strPassportNo = "";
                rdrEmployee.strForeignCountry = "";
                rdrEmployee.blnIrregularPayment = false;
                rdrEmployee.strNormalHoursWorked = "";
                rdrEmployee.blnFPSSubmitted = false;
                rdrEmployee.dtmLongTermSicknessenddate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmWorkerPostponeDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmJobholderOptOut = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmOptInEnrolment = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strNVRCorrID = "";
                rdrEmployee.strNVRStatus = "";
                rdrEmployee.blnCasualWorker = false;
                rdrEmployee.lngAECategory = 0;
                rdrEmployee.lngFKLUPensionSchemeType = 0;
                rdrEmployee.blnExludedFromAE = false;
                rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = false;
                rdrEmployee.dblEYUTaxablePay = 0;
                rdrEmployee.dtmAssessAfterOptIn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnEJTriggeredDuringQualifyingPension = false;
                rdrEmployee.dtmEmpPostponementEndDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmDateEmpLastOptedOut = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmDateEmpCeasedContribs = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnAlreadyInQualifyingScheme = false;
                rdrEmployee.blnActiveAEPension = false;
                rdrEmployee.blnImpracticalToReportWork = false;
                rdrEmployee.strOptoutRef = "";
                rdrEmployee.blnOldPayrollIDUnknown = false;
                rdrEmployee.dtmEJPostponementDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.blnQualTransferToAE = false;
                rdrEmployee.blnPostponementLetterReceived = false;
                rdrEmployee.blnPensionProviderNotifiedLeaver = false;
                rdrEmployee.dtmContractualEnrolment = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngNOWPensionRecordType = 0;
                rdrEmployee.lngRetirementAge = 0;
                rdrEmployee.dtmAESchemeJoinDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmAEEmployeeEligibleDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dblQualifyingEarnings = 0;
                rdrEmployee.dtmCategorisationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.strVATNumber = "";
                rdrEmployee.dtmDateSetToLeft = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngWPKEmployee = 0;
                rdrEmployee.dtmBFAlreadyPayingIntoAEScheme = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dtmBFAlreadyPayingIntoQualifyingScheme = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.dblAlreadyPaidEEPension = 0;
                rdrEmployee.dblAlreadyPaidERPension = 0;
                rdrEmployee.dblAlreadyPaidAVCPension = 0;
                // Columns whose names carry the enm prefix are integers and start at 0 like the
                // other coded columns.
                rdrEmployee.lngenmPortalRowStatus = 0;
                rdrEmployee.dtmEnrolWorkersSubmissionSent = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngenmStudentLoanPlanType = 0;
                rdrEmployee.dtmApprenticeshipEndDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployee.lngenm3YearReenromentStatus = 0;
                rdrEmployee.lngWFKCompany = 0;
                rdrEmployee.strAutoEnrolmentNotes = "";
                // blnNoPostponement is the second column that defaults to true; every other flag
                // assigned in this method defaults to false.
                rdrEmployee.blnNoPostponement = true;
                rdrEmployee.lngWFKPortalRegistration = 0;
                rdrEmployee.blnLeaverSubmittedToPensionSync = false;
                rdrEmployee.lngFKPensionSyncTransactionWhereLeaverSubmitted = 0;
                rdrEmployee.lngPeriodAEAssessWorkersTurnedOn = 0;
                rdrEmployee.lngOptOutViaAPI = 0;
                rdrEmployee.dblTaxableBenefitsYTD = 0;
                // A column added to the employee table but not assigned in this list keeps
                // whatever value the row already held, so new columns need a matching line here to
                // get a non-null default.
                rdrEmployee.dtmDateAEAssessWorkersTurnedOn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            }
            catch (SqlException err)
            {
                // Both catch blocks rethrow, so SqlException and any other exception propagate to
                // the caller; the same pattern repeats in every method below.
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        #region Generic DAL calls

        /// <summary>
        /// Loads one employee by primary key into the caller's typed table through the DAL's
        /// SelectRow and passes the DAL's boolean result straight back.
        /// </summary>
        public bool GetEmployeeRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            // A fresh DAL object is created on each call, so no connection or state is shared
            // between calls made through this class.
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                // The table is passed by ref, so whatever SelectRow places in or assigns to
                // rdtEmployee is what the caller sees after the call.
                blnRetValue = clsDAL.SelectRow(vintPK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Fills the caller's table through the DAL's SelectRows, which takes no filter argument,
        /// and returns its result unchanged.
        /// </summary>
        public bool GetEmployeeRows(ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                // The success flag comes entirely from SelectRows; this wrapper adds no checks of
                // its own.
                blnRetValue = clsDAL.SelectRows(ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Removes the employee with the given primary key through the DAL's DeleteRow; no
        /// validation runs before the delete.
        /// </summary>
        public bool DeleteEmployeeRow(int vintPK)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                // The DAL's result is returned as is, so a false here comes from the DAL and not
                // from this class.
                blnRetValue = clsDAL.DeleteRow(vintPK);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter, passing its result back; unlike the
        /// insert and update paths, nothing is validated first.
        /// </summary>
        public bool DeleteEmployeeRows()
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.DeleteRows();

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Validates the row first and only then inserts it through the DAL, which reports the new
        /// primary key through rintPKRowJustInserted; validation messages collect in the caller's
        /// rlsBLLMessage list.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();
            // A new validator is created per call, and the results it builds flow back only
            // through the ref message list and its boolean return.
            clsEmployeeValidate clsValidate = new clsEmployeeValidate();

            try
            {

                // The DAL insert runs only when ValidateEmployee returns true, so a row that fails
                // validation never reaches the database.
                if (clsValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRetValue = clsDAL.InsertRow(vdrEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    // On a validation failure the DAL is never called, rintPKRowJustInserted keeps
                    // the value the caller passed in, and the reasons are left in rlsBLLMessage
                    // for the caller to read.
                    blnRetValue = false;
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Same validate-then-insert sequence as the overload above, but the caller's open
        /// connection and transaction are handed to the DAL so the insert takes part in that
        /// transaction; this method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();
            clsEmployeeValidate clsValidate = new clsEmployeeValidate();

            try
            {

                // Validation happens before any database work, so a rejected row leaves the
                // caller's transaction untouched.
                if (clsValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref, so the same objects the
                    // caller supplied reach the DAL.
                    blnRetValue = clsDAL.InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Validates the row and updates it through the DAL's UpdateRow only if validation passes;
        /// there is no key out-parameter because the row already carries its own primary key.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();
            clsEmployeeValidate clsValidate = new clsEmployeeValidate();

            try
            {

                // A false from ValidateEmployee skips the update entirely and the messages
                // explaining why remain in rlsBLLMessage.
                if (clsValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnRetValue = clsDAL.UpdateRow(vdrEmployee);
                }
                else
                {
                    // False here means validation rejected the row; a false coming from the DAL
                    // arrives instead through the assignment in the branch above.
                    blnRetValue = false;
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Transactional update: same validation gate as the overload above, with the caller's
        /// connection and transaction forwarded to the DAL so the update commits or rolls back with
        /// the caller's other work.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();
            clsEmployeeValidate clsValidate = new clsEmployeeValidate();

            try
            {

                if (clsValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    // Only the DAL call receives the connection and transaction; the validator is
                    // called with the row and the message list alone.
                    blnRetValue = clsDAL.UpdateRow(vdrEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Chooses between update and insert from the row's primary key: for example, lngPKEmployee
        /// 42 goes to UpdateRow and leaves rintPKRowJustInserted unchanged, while 0 or a negative
        /// key goes to InsertRow, which sets rintPKRowJustInserted to the new key.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            try
            {

                // Any key greater than zero counts as an existing row; both branches validate
                // before touching the database, so this method adds no checks of its own.
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnRetValue = UpdateRow(vdrEmployee, ref rlsBLLMessage);
                }
                else
                {
                    // The insert branch is the only one that writes rintPKRowJustInserted, so
                    // callers should read it only when the row started with a key of 0 or less.
                    blnRetValue = InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test routes to the transactional UpdateRow
        /// or InsertRow, so the caller's connection and transaction reach the DAL on either path.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            try
            {

                // For example, a row with lngPKEmployee 0 becomes an insert inside the caller's
                // transaction, and its new key comes back through rintPKRowJustInserted.
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnRetValue = UpdateRow(vdrEmployee, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        #endregion Generic DAL calls

        #region Home grown DAL calls

        /// <summary>
        /// Fills the caller's table with the employees whose company foreign key matches vintFK,
        /// through the DAL's SelectByFKCompany; each lookup below follows this same shape with a
        /// different DAL select.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                // No validation or range check is applied to vintFK before it reaches the DAL, so
                // a key of 0 is passed through like any other value.
                blnRetValue = clsDAL.SelectByFKCompany(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by bank account foreign key through SelectByFKBankAccount, returning
        /// the DAL's result.
        /// </summary>
        public bool GetRowsByFKBankAccount(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKBankAccount(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by division foreign key through SelectByFKDivision.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKDivision(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by department foreign key through SelectByFKDepartment.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKDepartment(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by location foreign key through SelectByFKLocation.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLocation(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the lngFKLUTitle lookup key through SelectByFKLUTitle.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUTitle(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the lngFKLUNICode lookup key through SelectByFKLUNICode.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUNICode(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the payroll status lookup key through SelectByFKLUPayrollStatus.
        /// </summary>
        public bool GetRowsByFKLUPayrollStatus(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUPayrollStatus(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the payment method lookup key through SelectByFKLUPaymentMethod.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the lngFKLUVPDBName lookup key through SelectByFKLUVPDBName.
        /// </summary>
        public bool GetRowsByFKLUVPDBName(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUVPDBName(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the pay frequency lookup key through SelectByFKLUPayFrequency.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUPayFrequency(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Filters employees by the pension scheme type lookup key through
        /// SelectByFKLUPensionSchemeType.
        /// </summary>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                blnRetValue = clsDAL.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        /// <summary>
        /// Unlike the lookups above, this one takes a long key and passes it unchanged to
        /// SelectByWFKCompany, matching the lngWFKCompany column that SetRowDefaults initialises to
        /// 0.
        /// </summary>
        public bool GetRowsByWFKCompany(long vlngWFK, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            DORVAVO.clsDALEmployee clsDAL = new DORVAVO.clsDALEmployee();

            try
            {

                // The long value goes straight to the DAL, so no narrowing to int happens in this
                // class.
                blnRetValue = clsDAL.SelectByWFKCompany(vlngWFK, ref rdtEmployee);

            }
            catch (SqlException err)
            {
                blnRetValue = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }

            return blnRetValue;

        }

        #endregion Home grown DAL calls

    }
}
