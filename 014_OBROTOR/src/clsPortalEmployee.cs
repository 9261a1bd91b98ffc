using System;
using System.Collections.Generic;
using DraleRix;
using DraleRix.Portal.Enums;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using CyteFenDAL;
using CyteFenDAL.Datasets.Standard;
using OBROTOR.Classes.WebAPI.Responses;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// TALMEVIK business logic class for Portal Employee and tables
    /// related to the Employee table when it contains data from
    /// the employee portal.
    /// </summary>
    public class clsPortalEmployee
    {
        /// <summary>Takes a WPK returned from the web portal and 
        /// uses it to populate the WPK column on the TALMEVIK payroll 
        /// employee table.  Updates the portal row status column
        /// to completed.</summary>
        /// <param name="objResult">A clsResult object containing
        /// the Int32 values for the local primary key of the 
        /// employee row, which should correspond to the local
        /// primary key of this company and section, and
        /// the WPK for the employee returned by the web portal.</param>
        /// <param name="lsBLLMessage">A generic List of clsBLLMessage.
        /// This object will have an BLL message appended to it by
        /// a method in this same class
        /// or any of the classes which are called from within this
        /// method.</param>
        /// <returns>A Boolean value indicating whether the
        /// update succeeded without Exception or error condition.
        /// Due to the MS Access concurrency issue, a false return
        /// value will be returned in the case of potential
        /// concurrency issues, but a clsResult object will still
        /// be posted to the web portal, so the global ID will
        /// be updated in any case.  This method can be post-executed
        /// using the temporary transaction table, so a UI refresh
        /// does not have to take place.</returns>
        /// <remarks></remarks>
        public bool UpdateEmployeeWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnResult = false;
            dstEmployee.tblEmployeeDataTable dtEmployee
                = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow rdrEmployee = dtEmployee.NewtblEmployeeRow();
            clsEmployee objEmployee = new clsEmployee();
            clsTempWPKUpdate objTempUpdate = new clsTempWPKUpdate();
            // The row is only marked here when GetEmployeeRow finds it. Otherwise the result is
            // parked in the temporary table and the method returns false, so a false return does
            // not mean the portal key was lost.
            if (objEmployee.GetEmployeeRow(objResult.intLocalID, ref dtEmployee))
            {
                blnResult = SetRecordAsSubmittedToPortal(objResult, dtEmployee, ref lsBLLMessage);
            }
            else
            {
                //this code only to be run if a potential 
                //concurrency issue is occurring.
                objTempUpdate.SaveToTempTableToProcessLater(objResult, "Employee",
                    ref lsBLLMessage);
            }

            // This is false both when the lookup fails and when UpdateRow reports failure. Callers
            // cannot tell these two cases apart from the return value alone.
            return blnResult;
        }

        /// <summary>
        /// This assumes dtEmployee holds at least one row. Only the first row is updated, with the
        /// portal key and the ReceivedFromPortal status.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, 
            dstEmployee.tblEmployeeDataTable dtEmployee,
            ref List<clsBLLMessage> lsBLLMessage)
        {
            dstEmployee.tblEmployeeRow rdrEmployee = dtEmployee.NewtblEmployeeRow();
            clsEmployee objEmployee = new clsEmployee();
            // This replaces the new row created above. The detached new row is never added to the
            // table.
            rdrEmployee = dtEmployee[0];
            // The portal key is narrowed to int to fit the payroll column.
            rdrEmployee.lngWPKEmployee = (int)objResult.intWPK;
            rdrEmployee.lngenmPortalRowStatus = (int)PortalRowStatus.ReceivedFromPortal;
            return objEmployee.UpdateRow(rdrEmployee, ref lsBLLMessage);
        }

        /// <summary>Transfers the values via assignments from a portal employee row to
        /// a TALMEVIK payroll employee table data row that has already been created.</summary>
        /// <param name="rdrEmployeePortal">A portal employee row.</param>
        /// <param name="rdrEmployee">A payroll employee row post-created,
        /// presumably by the GetDefaultRow method, so that default values
        /// are not assigned as it is up to the calling method to decide
        /// what values to choose.</param>
        /// <returns>A Boolean value indicating whether the transfer was
        /// successful.</returns>
        public bool TransferPortalEmployeeValuesToEmployee(
            ref dstPortalEmployee.tblPortalEmployeeRow rdrEmployeePortal,
            ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            // This value is never set to false before a normal return. Every failure leaves the
            // method as a rethrown exception, so callers only ever receive true.
            bool blnResult = true;
            clsLUTitle objLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle    //    For transferring titles.
                = new dstLUTitle.tblLUTitleDataTable();
            int intLocalLUTitleID = 0;
            clsLUNICode objLUNICode = new clsLUNICode();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode //    For transferring NI codes.
                = new dstLUNICode.tblLUNICodeDataTable();
            int intLocalLUNICodeID = 0;
            try
            {
                //    Apart from foreign keys, having the same column names
                //    staffing all values from the employee row.
                if (rdrEmployeePortal.IsNull("lngFKCompany"))
                    rdrEmployee.lngFKCompany = 0;
                if (rdrEmployeePortal.IsNull("lngWFKPortalCompany"))
                    rdrEmployee.lngWFKCompany = 0;
                else
                    //    The foreign key to company is always the foreign
                    //    key relationship of this same company record.
                    rdrEmployee.lngWFKCompany = (int)rdrEmployeePortal.lngWFKPortalCompany;
                // When the title text is not found locally, lngFKLUTitle keeps whatever value the
                // target row already had. It is neither cleared nor defaulted.
                if (rdrEmployeePortal.IsNull("strTitle"))
                    rdrEmployee.lngFKLUTitle = 0;
                else
                {
                    //    Have to use the looked up text value rather than
                    //    primary key as the primary keys might be different
                    //    at remote sites.
                    if (objLUTitle.GetPKFromTitleName(ref dtLUTitle,
                        rdrEmployeePortal.strTitle, ref intLocalLUTitleID))
                        rdrEmployee.lngFKLUTitle = intLocalLUTitleID;
                }
                // When the NI code text is not found locally, lngFKLUNICode keeps its previous
                // value, as with the title lookup.
                if (rdrEmployeePortal.IsNull("strNICode"))
                    rdrEmployee.lngFKLUNICode = 0;
                else
                {
                    //    Have to use the looked up text value rather than
                    //    primary key as the primary keys might be different
                    //    at remote sites.
                    if (objLUNICode.GetPKFromNICodeName(ref dtLUNICode,
                        rdrEmployeePortal.strNICode, ref intLocalLUNICodeID))
                        rdrEmployee.lngFKLUNICode = intLocalLUNICodeID;
                }
                if (rdrEmployeePortal.IsNull("lngenmPayrollStatus"))
                    rdrEmployee.lngFKLUPayrollStatus = 0;
                else
                    //    There is no dependency on the value being a particular
                    //    primary key, so no checking of look-up primary keys
                    //    here is needed.
                    rdrEmployee.lngFKLUPayrollStatus 
                        = rdrEmployeePortal.lngenmPayrollStatus;

                if (rdrEmployeePortal.IsNull("lngenmPaymentMethod"))
                    rdrEmployee.lngFKLUPaymentMethod = 0;
                else
                    //    There is no dependency on the value being a particular
                    //    primary key, so no checking of look-up primary keys
                    //    here is needed.
                    rdrEmployee.lngFKLUPaymentMethod =
                        rdrEmployeePortal.lngenmPaymentMethod;
                if (rdrEmployeePortal.IsNull("strStaffNo"))
                    rdrEmployee.strStaffNo = "";
                else
                    rdrEmployee.strStaffNo = rdrEmployeePortal.strStaffNo;
                if (rdrEmployeePortal.IsNull("strSurname"))
                    rdrEmployee.strSurname = "";
                else
                    rdrEmployee.strSurname = rdrEmployeePortal.strSurname;
                if (rdrEmployeePortal.IsNull("strForenames"))
                    rdrEmployee.strForenames = "";
                else
                    rdrEmployee.strForenames = rdrEmployeePortal.strForenames;
                if (rdrEmployeePortal.IsNull("lngGender"))
                    rdrEmployee.lngGender = 0;
                else
                    //    There is no dependency on the value being a particular
                    //    primary key, so no checking of look-up primary keys
                    //    here is needed.
                    rdrEmployee.lngGender = rdrEmployeePortal.lngGender;

                if (rdrEmployeePortal.IsNull("strEmailAddress"))
                    rdrEmployee.strEmailAddress = "";
                else
                    rdrEmployee.strEmailAddress = rdrEmployeePortal.strEmailAddress;
                if (rdrEmployeePortal.IsNull("strAddress1"))
                    rdrEmployee.strAddress1 = "";
                else
                    rdrEmployee.strAddress1 = rdrEmployeePortal.strAddress1;
                if (rdrEmployeePortal.IsNull("strAddress2"))
                    rdrEmployee.strAddress2 = "";
                else
                    rdrEmployee.strAddress2 = rdrEmployeePortal.strAddress2;
                if (rdrEmployeePortal.IsNull("strAddress3"))
                    rdrEmployee.strAddress3 = "";
                else
                    rdrEmployee.strAddress3 = rdrEmployeePortal.strAddress3;
                if (rdrEmployeePortal.IsNull("strAddress4"))
                    rdrEmployee.strAddress4 = "";
                else
                    rdrEmployee.strAddress4 = rdrEmployeePortal.strAddress4;
                if (rdrEmployeePortal.IsNull("strPostcode"))
                    rdrEmployee.strPostcode = "";
                else
                    rdrEmployee.strPostcode = rdrEmployeePortal.strPostcode;

                if (rdrEmployeePortal.IsNull("strPhoneNumber"))
                    rdrEmployee.strPhoneNumber = "";
                else
                    rdrEmployee.strPhoneNumber = rdrEmployeePortal.strPhoneNumber;

                if (rdrEmployeePortal.IsNull("lngMaritalStatus"))
                    rdrEmployee.lngMaritalStatus = 0;
                else
                    //    There is no dependency on the value being a particular
                    //    primary key, so no checking of look-up primary keys
                    //    here is needed.
                    rdrEmployee.lngMaritalStatus = rdrEmployeePortal.lngMaritalStatus;
                if (rdrEmployeePortal.IsNull("dtmDOB"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmDOB = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmDOB = rdrEmployeePortal.dtmDOB;
                if (rdrEmployeePortal.IsNull("dtmJoinDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmJoinDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmJoinDate = rdrEmployeePortal.dtmJoinDate;
                if (rdrEmployeePortal.IsNull("dtmLeaveDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmLeaveDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmLeaveDate = rdrEmployeePortal.dtmLeaveDate;
                if (rdrEmployeePortal.IsNull("blnDirector"))
                    rdrEmployee.blnDirector = false;
                else
                    rdrEmployee.blnDirector = rdrEmployeePortal.blnDirector;
                if (rdrEmployeePortal.IsNull("dtmDirectorDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmDirectorDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmDirectorDate = rdrEmployeePortal.dtmDirectorDate;

                if (rdrEmployeePortal.IsNull("blnApplyDirectorNIRules"))
                    rdrEmployee.blnApplyDirectorNIRules = false;
                else
                    rdrEmployee.blnApplyDirectorNIRules
                        = rdrEmployeePortal.blnApplyDirectorNIRules;
                if (rdrEmployeePortal.IsNull("strCurTaxCode"))
                    rdrEmployee.strCurTaxCode = "";
                else
                    rdrEmployee.strCurTaxCode = rdrEmployeePortal.strCurTaxCode;
                if (rdrEmployeePortal.IsNull("blnCumulativeTaxBasis"))
                    rdrEmployee.blnCumulativeTaxBasis = false;
                else
                    rdrEmployee.blnCumulativeTaxBasis
                        = rdrEmployeePortal.blnCumulativeTaxBasis;
                if (rdrEmployeePortal.IsNull("strNINumber"))
                    rdrEmployee.strNINumber = "";
                else
                    rdrEmployee.strNINumber = rdrEmployeePortal.strNINumber;
                if (rdrEmployeePortal.IsNull("dblPayRate"))
                    rdrEmployee.dblPayRate = 0;
                else rdrEmployee.dblPayRate = rdrEmployeePortal.dblPayRate;
                if (rdrEmployeePortal.IsNull("blnSalaried"))
                    rdrEmployee.blnSalaried = false;
                else
                    rdrEmployee.blnSalaried = rdrEmployeePortal.blnSalaried;
                if (rdrEmployeePortal.IsNull("dtmPayDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmPayDate = rdrEmployeePortal.dtmPayDate;

                if (rdrEmployeePortal.IsNull("dblStdHours"))
                    rdrEmployee.dblStdHours = 0;
                else
                    rdrEmployee.dblStdHours = rdrEmployeePortal.dblStdHours;

                if (rdrEmployeePortal.IsNull("blnStudentLoan"))
                    rdrEmployee.blnStudentLoan = false;
                else
                    rdrEmployee.blnStudentLoan = rdrEmployeePortal.blnStudentLoan;

                if (rdrEmployeePortal.IsNull("blnHolidayHours"))
                    rdrEmployee.blnHolidayHours = false;
                else
                    rdrEmployee.blnHolidayHours = rdrEmployeePortal.blnHolidayHours;

                if (rdrEmployeePortal.IsNull("dblHolsAllowance"))
                    rdrEmployee.dblHolsAllowance = 0;
                else
                    rdrEmployee.dblHolsAllowance = rdrEmployeePortal.dblHolsAllowance;
                if (rdrEmployeePortal.IsNull("dblHolsTaken"))
                    rdrEmployee.dblHolsTaken = 0;
                else
                    rdrEmployee.dblHolsTaken = rdrEmployeePortal.dblHolsTaken;
                if (rdrEmployeePortal.IsNull("dblP45GP"))
                    rdrEmployee.dblP45GP = 0;
                else
                    rdrEmployee.dblP45GP = rdrEmployeePortal.dblP45GP;

                if (rdrEmployeePortal.IsNull("dblP45Tax"))
                    rdrEmployee.dblP45Tax = 0;
                else
                    rdrEmployee.dblP45Tax = rdrEmployeePortal.dblP45Tax;
                if (rdrEmployeePortal.IsNull("dblSalary"))
                    rdrEmployee.dblSalary = 0;
                else
                    rdrEmployee.dblSalary = rdrEmployeePortal.dblSalary;

                if (rdrEmployeePortal.IsNull("strIRPRNumber"))
                    rdrEmployee.strIRPRNumber = "";
                else
                    rdrEmployee.strIRPRNumber = rdrEmployeePortal.strIRPRNumber;

                if (rdrEmployeePortal.IsNull("lngenmPayFrequency"))
                    rdrEmployee.lngFKLUPayFrequency = 0;
                else
                    //    There is no dependency on the value being a particular
                    //    primary key, so no checking of look-up primary keys
                    //    here is needed.
                    rdrEmployee.lngFKLUPayFrequency = rdrEmployeePortal.lngenmPayFrequency;

                if (rdrEmployeePortal.IsNull("dblSubContractorUTR"))
                    rdrEmployee.dblSubContractorUTR = 0;
                else
                    rdrEmployee.dblSubContractorUTR = rdrEmployeePortal.dblSubContractorUTR;

                if (rdrEmployeePortal.IsNull("strTradingName"))
                    rdrEmployee.strTradingName = "";
                else
                    rdrEmployee.strTradingName = rdrEmployeePortal.strTradingName;

                if (rdrEmployeePortal.IsNull("strCompanyRegistrationNumber"))
                    rdrEmployee.strCompanyRegistrationNumber = "";
                else
                    rdrEmployee.strCompanyRegistrationNumber
                        = rdrEmployeePortal.strCompanyRegistrationNumber;

                if (rdrEmployeePortal.IsNull("strSubcontractorVerificationNumber"))
                    rdrEmployee.strSubcontractorVerificationNumber = "";
                else
                    rdrEmployee.strSubcontractorVerificationNumber
                        = rdrEmployeePortal.strSubcontractorVerificationNumber;

                if (rdrEmployeePortal.IsNull("lngTaxTreatment"))
                    rdrEmployee.lngTaxTreatment = 0;
                else
                    rdrEmployee.lngTaxTreatment = rdrEmployeePortal.lngTaxTreatment;

                if (rdrEmployeePortal.IsNull("strCISCorrelationID"))
                    rdrEmployee.strCISCorrelationID = "";
                else
                    rdrEmployee.strCISCorrelationID = rdrEmployeePortal.strCISCorrelationID;

                if (rdrEmployeePortal.IsNull("strCISStatus"))
                    rdrEmployee.strCISStatus = "";
                else
                    rdrEmployee.strCISStatus = rdrEmployeePortal.strCISStatus;

                if (rdrEmployeePortal.IsNull("strCISError"))
                    rdrEmployee.strCISError = "";
                else
                    rdrEmployee.strCISError = rdrEmployeePortal.strCISError;

                if (rdrEmployeePortal.IsNull("lngBusinessType"))
                    rdrEmployee.lngBusinessType = 0;
                else
                    rdrEmployee.lngBusinessType = rdrEmployeePortal.lngBusinessType;
                if (rdrEmployeePortal.IsNull("dblPartnershipUTR"))
                    rdrEmployee.dblPartnershipUTR = 0;
                else
                    rdrEmployee.dblPartnershipUTR = rdrEmployeePortal.dblPartnershipUTR;

                if (rdrEmployeePortal.IsNull("strPartnershipName"))
                    rdrEmployee.strPartnershipName = "";
                else
                    rdrEmployee.strPartnershipName
                        = rdrEmployeePortal.strPartnershipName;
                if (rdrEmployeePortal.IsNull("blnSubcontractor"))
                    rdrEmployee.blnSubcontractor = false;
                else
                    rdrEmployee.blnSubcontractor = rdrEmployeePortal.blnSubcontractor;
                if (rdrEmployeePortal.IsNull("strHRVerificatioNo"))
                    rdrEmployee.strHRVerificatioNo = "";
                else
                    rdrEmployee.strHRVerificatioNo = rdrEmployeePortal.strHRVerificatioNo;
                if (rdrEmployeePortal.IsNull("strPhoneNumber2"))
                    rdrEmployee.strPhoneNumber2 = "";
                else
                    rdrEmployee.strPhoneNumber2 = rdrEmployeePortal.strPhoneNumber2;
                if (rdrEmployeePortal.IsNull("strPassportNo"))
                    rdrEmployee.strPassportNo = "";
                else
                    rdrEmployee.strPassportNo = rdrEmployeePortal.strPassportNo;
                if (rdrEmployeePortal.IsNull("strForeignCountry"))
                    rdrEmployee.strForeignCountry = "";
                else
                    rdrEmployee.strForeignCountry = rdrEmployeePortal.strForeignCountry;

                if (rdrEmployeePortal.IsNull("blnIrregularPayment"))
                    rdrEmployee.blnIrregularPayment = false;
                else
                    rdrEmployee.blnIrregularPayment
                        = rdrEmployeePortal.blnIrregularPayment;
                if (rdrEmployeePortal.IsNull("strNormalHoursWorked"))
                    rdrEmployee.strNormalHoursWorked = "";
                else
                    rdrEmployee.strNormalHoursWorked
                        = rdrEmployeePortal.strNormalHoursWorked;
                if (rdrEmployeePortal.IsNull("dtmWorkerPostponeDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmWorkerPostponeDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmWorkerPostponeDate
                        = rdrEmployeePortal.dtmWorkerPostponeDate;
                if (rdrEmployeePortal.IsNull("dtmJobholderOptOut"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmJobholderOptOut = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmJobholderOptOut
                        = rdrEmployeePortal.dtmJobholderOptOut;
                if (rdrEmployeePortal.IsNull("dtmOptInEnrolment"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmOptInEnrolment = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmOptInEnrolment = rdrEmployeePortal.dtmOptInEnrolment;
                if (rdrEmployeePortal.IsNull("lngAECategory"))
                    rdrEmployee.lngAECategory = 0;
                else
                    rdrEmployee.lngAECategory = rdrEmployeePortal.lngAECategory;
                if (rdrEmployeePortal.IsNull("blnExludedFromAE"))
                    rdrEmployee.blnExludedFromAE = false;
                else
                    rdrEmployee.blnExludedFromAE = rdrEmployeePortal.blnExludedFromAE;

                if (rdrEmployeePortal.IsNull("blnEmpInQualifyingSchemePriorToStaging"))
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = false;
                else
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging
                        = rdrEmployeePortal.blnEmpInQualifyingSchemePriorToStaging;
                if (rdrEmployeePortal.IsNull("blnEJTriggeredDuringQualifyingPension"))
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension = false;
                else
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension
                        = rdrEmployeePortal.blnEJTriggeredDuringQualifyingPension;
                if (rdrEmployeePortal.IsNull("dtmEmpPostponementEndDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmEmpPostponementEndDate
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmEmpPostponementEndDate
                        = rdrEmployeePortal.dtmEmpPostponementEndDate;
                if (rdrEmployeePortal.IsNull("dtmDateEmpLastOptedOut"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmDateEmpLastOptedOut
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmDateEmpLastOptedOut
                        = rdrEmployeePortal.dtmDateEmpLastOptedOut;
                if (rdrEmployeePortal.IsNull("dtmDateEmpCeasedContribs"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmDateEmpCeasedContribs
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmDateEmpCeasedContribs
                        = rdrEmployeePortal.dtmDateEmpCeasedContribs;
                if (rdrEmployeePortal.IsNull("blnAlreadyInQualifyingScheme"))
                    rdrEmployee.blnAlreadyInQualifyingScheme = false;
                else
                    rdrEmployee.blnAlreadyInQualifyingScheme
                        = rdrEmployeePortal.blnAlreadyInQualifyingScheme;
                if (rdrEmployeePortal.IsNull("blnActiveAEPension"))
                    rdrEmployee.blnActiveAEPension = false;
                else
                    rdrEmployee.blnActiveAEPension = rdrEmployeePortal.blnActiveAEPension;
                if (rdrEmployeePortal.IsNull("strOptoutRef"))
                    rdrEmployee.strOptoutRef = "";
                else
                    rdrEmployee.strOptoutRef = rdrEmployeePortal.strOptoutRef;
                if (rdrEmployeePortal.IsNull("blnOldPayrollIDUnknown"))
                    rdrEmployee.blnOldPayrollIDUnknown = false;
                else
                    rdrEmployee.blnOldPayrollIDUnknown
                        = rdrEmployeePortal.blnOldPayrollIDUnknown;
                if (rdrEmployeePortal.IsNull("dtmEJPostponementDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmEJPostponementDate
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmEJPostponementDate
                        = rdrEmployeePortal.dtmEJPostponementDate;
                if (rdrEmployeePortal.IsNull("blnPostponementLetterReceived"))
                    rdrEmployee.blnPostponementLetterReceived = false;
                else
                    rdrEmployee.blnPostponementLetterReceived
                        = rdrEmployeePortal.blnPostponementLetterReceived;
                if (rdrEmployeePortal.IsNull("dtmContractualEnrolment"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmContractualEnrolment
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmContractualEnrolment
                        = rdrEmployeePortal.dtmContractualEnrolment;
                if (rdrEmployeePortal.IsNull("lngNOWPensionRecordType"))
                    rdrEmployee.lngNOWPensionRecordType = 0;
                else
                    rdrEmployee.lngNOWPensionRecordType
                        = rdrEmployeePortal.lngNOWPensionRecordType;

                if (rdrEmployeePortal.IsNull("lngRetirementAge"))
                    rdrEmployee.lngRetirementAge = 0;
                else
                    rdrEmployee.lngRetirementAge = rdrEmployeePortal.lngRetirementAge;
                if (rdrEmployeePortal.IsNull("dtmAESchemeJoinDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmAESchemeJoinDate
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmAESchemeJoinDate
                        = rdrEmployeePortal.dtmAESchemeJoinDate;
                if (rdrEmployeePortal.IsNull("dtmAEEmployeeEligibleDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmAEEmployeeEligibleDate
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmAEEmployeeEligibleDate
                        = rdrEmployeePortal.dtmAEEmployeeEligibleDate;
                if (rdrEmployeePortal.IsNull("dblQualifyingEarnings"))
                    rdrEmployee.dblQualifyingEarnings = 0;
                else
                    rdrEmployee.dblQualifyingEarnings
                        = rdrEmployeePortal.dblQualifyingEarnings;
                if (rdrEmployeePortal.IsNull("dtmCategorisationDate"))
                {
                    //    Use the same default DateTime used in the DAL.  We will
                    //    only need to change the default DateTime in once place
                    //    then.
                    rdrEmployee.dtmCategorisationDate
                        = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                    rdrEmployee.dtmCategorisationDate
                        = rdrEmployeePortal.dtmCategorisationDate;
                if (rdrEmployeePortal.IsNull("strVATNumber"))
                    rdrEmployee.strVATNumber = "";
                else
                    rdrEmployee.strVATNumber = rdrEmployeePortal.strVATNumber;
                // The portal key is copied here as well, so the payroll row carries the portal's
                // identity after the transfer. The long value is narrowed to int.
                if (rdrEmployeePortal.IsNull("lngWPKPortalEmployee"))
                    rdrEmployee.lngWPKEmployee = 0;
                else
                    rdrEmployee.lngWPKEmployee = (int)rdrEmployeePortal.lngWPKPortalEmployee;
                // The portal row status is copied as it stands. Callers that need a specific
                // status must set it after this transfer.
                if (rdrEmployeePortal.IsNull("lngenmPortalRowStatus"))
                    rdrEmployee.lngenmPortalRowStatus = 0;
                else
                    rdrEmployee.lngenmPortalRowStatus =
                        rdrEmployeePortal.lngenmPortalRowStatus;
            }
            catch (SqlException x)
            {
                // Setting the result has no effect on the caller because the exception is rethrown
                // straight away.
                blnResult = false;
                throw x;
            }
            catch (Exception x)
            {
                blnResult = false;
                throw x;
            }
            return blnResult;
        }

        /// <summary>Sets a corresponding payroll employee record for the
        /// headline employee tab on the employee portal.</summary>
        /// <param name="vlngPKEmployee">The local primary key of
        /// the corresponding payroll employee, so the data can be 
        /// transferred from the portal employee to the main dstEmployees
        /// payroll dataset.</param>
        /// <param name="vlngWPKEmployee">The WPK of this payroll and portal
        /// employee.</param>
        /// <param name="vlngWFKCompany">The portal foreign key of the
        /// company associated with this employee.</param>
        /// <param name="vlngWFKPortalRegistration">The WPK of the portal
        /// registration record associated with this company.</param>
        /// <param name="rlsBLLMessage">A generic List of clsBLLMessage.
        /// This object will have an BLL message appended to it by
        /// a method in the same class or any of the classes which are
        /// executed.</param>
        /// <returns>Boolean value indicating if the main update and all
        /// supplementary updates succeeded or if there is a business
        /// rule validation error.  False values imply failure for whatever
        /// reason.</returns>
        public bool SetPortalEmployeeAsSubmitted(int vlngPKEmployee,
            long vlngWPKEmployee, long vlngWFKCompany,
            long vlngWFKPortalRegistration,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // False is returned without adding any message when the local employee row does not
            // exist. Callers must not rely on rlsBLLMessage to explain that case.
            bool blnResult = true;
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee
                = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow rdrEmployee;
            int intAffectedRows = 0;
            try
            {
                if (objEmployee.GetEmployeeRow(vlngPKEmployee, ref dtEmployee))
                {
                    // Only the first returned row is used. The lookup is by primary key, so at
                    // most one row is expected.
                    rdrEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];
                    //    The local primary key already exists as a foreign key
                    //    in the portal table, but make sure it is updated anyway,
                    //    one less opportunity for the value to become misaligned.
                    rdrEmployee.lngWPKEmployee = (int)vlngWPKEmployee;
                    // The portal company key is narrowed to int. The registration key is stored as
                    // a long without narrowing.
                    rdrEmployee.lngWFKCompany = (int)vlngWFKCompany;
                    rdrEmployee.lngWFKPortalRegistration = vlngWFKPortalRegistration;
                    rdrEmployee.lngenmPortalRowStatus
                        = (int)PortalRowStatus.ReceivedFromPortal;
                    // The save here runs on its own, outside any caller's transaction, unlike the
                    // overload used in SavePortalEmployee.
                    blnResult = objEmployee.SaveRow(rdrEmployee,
                        ref intAffectedRows, ref rlsBLLMessage);
                }
                else
                    blnResult = false;
            }
            catch (Exception x)
            {
                throw x;
            }
            return blnResult;
        }

        /// <summary>Saves an employee posted from the web portal.</summary>
        /// <param name="vdrPortalEmployee">Portal employee row 
        /// from the portal DAL standard datasets.</param>
        /// <returns>Boolean indicating success or error.  True indicates
        /// the method completed without exception.</returns>
        public bool SavePortalEmployee(dstPortalEmployee.tblPortalEmployeeRow
            vdrPortalEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This runs the whole save inside one SQL Server transaction. It either stores the
            // employee, or stores nothing and returns false or throws. Validation failures are
            // reported through rlsBLLMessage rather than exceptions.
            bool blnResult = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployee objEmployee = new clsEmployee();
            clsConnection objConn = new clsConnection();
            clsBLLMessage objMessage;
            dstEmployee.tblEmployeeDataTable dtEmployee
                = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow rdrEmployee
                = dtEmployee.NewtblEmployeeRow();
            // This is filled by GetConnectionString before the connection is built.
            string strConn = "";
            //    Instantiate the transaction.
            SqlTransaction trnEmployee = null;
            int intPK = 0;
            int intLocalPK = 0;
            bool blnNew = false;
            try
            {
                //    The options is to use one try block encompassing the
                //    entire section with a general Exception handler at the
                //    outer level or to use a local general Exception handler
                //    in each If block.  We are handling only SqlExceptions
                //    at the inner level.
                //    It is hoped that by wrapping all out return statements
                //    in If blocks, Exceptions will be handled appropriately
                //    by the outer Catch block.

                objConn.GetConnectionString(ref strConn);
                //    Instantiate the SQL Server connection, which is to be
                //    used through the transactions.
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = cnn.CreateCommand();
                // The connection must be open before BeginTransaction can be called on it.
                cnn.Open();
                //    Start the local transaction.
                trnEmployee = cnn.BeginTransaction();
                // Every command on this connection has to carry the open transaction. SQL Server
                // rejects commands on a connection with a pending local transaction that are not
                // enlisted in it.
                cmd.Transaction = trnEmployee;
                // A positive lngPKEmployee means the portal row already points at a local payroll
                // employee. Zero or a negative value is treated as a new employee, and the
                // database assigns its key on save.
                if (vdrPortalEmployee.lngPKEmployee > 0)
                {
                    //    This is not a new record.
                    intLocalPK = vdrPortalEmployee.lngPKEmployee;
                    // The return value is not checked. The row count below is what decides whether
                    // the employee still exists.
                    objEmployee.GetEmployeeRow(intLocalPK, ref dtEmployee);
                    if (dtEmployee.Rows.Count > 0)
                    {
                        rdrEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                        // The key mismatch is only an error when the payroll row already holds a
                        // portal key above zero. A row with key 0 may be overwritten by the portal
                        // version, and the transfer then copies the portal key into it.
                        if (rdrEmployee.lngWPKEmployee !=
                            vdrPortalEmployee.lngWPKPortalEmployee
                            //    Make sure the record has a WPK of greater than zero
                            //    before raising an error here, 0 WPK records can be
                            //    amended and replace by another version from the remote
                            //    site, so no errors are required here.
                            && rdrEmployee.lngWPKEmployee > 0)
                        {
                            //    Incorrect primary key.
                            rlsBLLMessage.Add(new clsBLLMessage(
                                "Error: The Portal Employee Keys do not match. ",
                                clsEnum.enmMessageType.Critical));
                            // A key mismatch leaves blnResult false, so the save block below is
                            // skipped and nothing is written.
                            blnResult = false;
                        }
                        else
                        {
                            //    Transfer the values.
                            blnResult = TransferPortalEmployeeValuesToEmployee(
                                ref vdrPortalEmployee, ref rdrEmployee);
                        }
                    }
                    else
                    {
                        // A positive local key with no matching payroll row means the payroll
                        // employee has been deleted. The method then returns false with a Warning,
                        // not a Critical message. No row is saved in this case.
                        blnResult = false;
                        //    A pre-existing employee has been deleted from the
                        //    TALMEVIK payroll database, so cannot be updated via 
                        //    the TransferPortalEmployeeValuesToEmployee method.
                        objMessage = new clsBLLMessage();
                        objMessage.MessageType = clsEnum.enmMessageType.Warning;
                        objMessage.MessageDescription =
                            vdrPortalEmployee.strForenames + " "
                             + vdrPortalEmployee.strSurname
                             + " exists on QPortal but has been deleted from the payroll.";
                        rlsBLLMessage.Add(objMessage);
                    }
                }
                else
                {
                    //    This is a new record - use the default row method.
                    blnNew = true;
                    // This is a fresh detached row. It becomes a database row only when SaveRow
                    // succeeds.
                    rdrEmployee = dtEmployee.NewtblEmployeeRow();

                    //    Set defaults for the new payroll employee.
                    SetDefaultsForNewEmployee(ref rdrEmployee);
                    //    Transfer the values.
                    blnResult = TransferPortalEmployeeValuesToEmployee(
                        ref vdrPortalEmployee, ref rdrEmployee);

                    //    Calculate the foreign keys.
                    blnResult = objEmployee.SetEmployeeForeignKeys(ref rdrEmployee);
                }
                // When blnResult is false at this point, nothing has been written inside the
                // transaction. The transaction is neither committed nor rolled back, and only the
                // connection is closed below.
                if (blnResult)
                {
                    //    Save row, assigning the PK to intPK.
                    //    The inner transaction must be the same as the main transaction.
                    if (objEmployee.SaveRow(rdrEmployee, ref intPK,
                        ref rlsBLLMessage, ref cnn, ref trnEmployee))
                    {
                        // Related tables are saved only for new employees, using the key just
                        // assigned to intPK. Updates to existing employees do not touch related
                        // tables.
                        if (blnNew)
                        {
                            //    Instantiate all child objects and cascade the save 
                            //    downward used the standard methodology.For portal 
                            //    employees there are currently none other than 
                            //    employees, so just call the save employee related 
                            //    table procedure for any that are added in the future.
                            blnResult = SavePortalEmployeeRelatedTables(intPK,
                                ref rlsBLLMessage, ref cnn, ref trnEmployee);
                        }
                        // Commit happens whenever the employee row saved, and blnResult is then
                        // forced to true. The result of SavePortalEmployeeRelatedTables does not
                        // stop the commit. That method rolls the transaction back only when it
                        // throws.
                        trnEmployee.Commit();
                        blnResult = true;
                    }
                    else
                    {
                        // The save reported failure without throwing, so any partial work in the
                        // transaction is undone here.
                        trnEmployee.Rollback();
                        blnResult = false;
                    }
                }
                // This is reached only on the non-exception path. When an exception is thrown, the
                // connection is left for the caller's scope to release.
                cnn.Close();

            }
            catch (SqlException x)
            {
                // The transaction is null only if the failure happened before BeginTransaction,
                // for example while reading the connection string or opening the connection. In
                // that case there is nothing to roll back.
                if (trnEmployee != null)
                    trnEmployee.Rollback();
                blnResult = false;
                throw x;
            }
            catch (Exception x)
            {
                // The same rollback rule applies to non-SQL exceptions, so a failure in the
                // transfer or foreign key code also leaves no partial write.
                if (trnEmployee != null)
                    trnEmployee.Rollback();
                blnResult = false;
                throw x;
            }
            finally
            {
                //    The objects cannot be closed in the finally
                //    block as they are needed when executing the
                //    message box in the method which called this method.
            }
            return blnResult;
        }

        /// <summary>Saves the tables related to a portal employee
        /// and employee where the tables are not part of the employee
        /// table, maintaining the inner transaction through to the
        /// end.</summary>
        /// <param name="vintPKEmployee">The Primary Key of the employee
        /// being saved, this is to be used as the foreign key for 
        /// associated data.</param>
        /// <param name="rlsBLLMessage">The generic list of results for the
        /// calling method to show in a message box.</param>
        /// <param name="rcnn">A SQL connection for the transaction to
        /// be passed onwards to downstream objects which are involved
        /// with the same transaction, effectively saving all of the tables
        /// or rolling back all of the updates.</param>
        /// <param name="rtrnEmployee">A SQL server transaction for the transaction to
        /// be passed onwards to downstream objects which are involved
        /// with the same transaction.</param>
        /// <returns>Boolean determining success or failure.  True means that
        /// all of the updates succeeeded without unhandled exceptions.</returns>
        /// <remarks></remarks>
        public bool SavePortalEmployeeRelatedTables(int vintPKEmployee,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrnEmployee)
        {
            // This must not commit or close the connection or transaction passed in. The caller
            // commits after this returns.
            bool blnResult = true;
            try
            {
                //    There currently are no tblEmployee related tables in
                //    the payslip portal.
            }
            catch (SqlException x)
            {
                // A failure here rolls back the caller's transaction, including the employee row
                // already saved in it. The caller must not roll it back a second time.
                rtrnEmployee.Rollback();
                blnResult = false;
                throw x;
            }
            catch (Exception x)
            {
                rtrnEmployee.Rollback();
                blnResult = false;
                throw x;
            }
            finally
            {
                //    The objects cannot be closed in the finally
                //    block as they are needed when executing the
                //    message box in the method which called this method.
            }
            return blnResult;
        }

        /// <summary>Sets some default values for the new payroll 
        /// employee.</summary>
        /// <param name="rdrEmployee">Employee row to be passed by reference.</param>
        /// <returns>Boolean determining success or otherwise.  True indicates
        /// the method succeeded with no unhandled Exceptions.</returns>
        /// <remarks></remarks>
        public bool SetDefaultsForNewEmployee(ref dstEmployee.tblEmployeeRow
            rdrEmployee)
        {
            // Only the Q-pay mode flag and the current tax code are defaulted. All other columns
            // keep the defaults of a new typed-dataset row until the portal transfer overwrites
            // them.
            bool blnResult = true;
            try
                {
                rdrEmployee.blnQPayMode = true;
                // The transfer that follows overwrites this tax code, with "" when the portal
                // value is null.
                rdrEmployee.strCurTaxCode = "1060L";
            }
            catch (SqlException x)
            {
                throw x;
            }
            catch (Exception x)
            {
                throw x;
            }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which are due for upload.  Pending upload = 0 or 1</summary>
        /// <param name="enmPortalRowStatus">The current row status value.
        /// This is populated by a clsLUPortalRowStatus instance, which is
        /// an enumeration, PortalRowStatus stored in the TALMEVIK_Shared DLL.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRowsPendingUpload(PortalRowStatus enmPortalRowStatus,  ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            // The status filter and the fill of the table are handled entirely by the DAL call.
            // This wrapper only passes through its result and rethrows exceptions.
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try { blnResult = objDALPortalEmployee.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalEmployee); }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which are due for upload.  Pending upload = 0 or 1</summary>
        /// <param name="enmPortalRowStatus">The current row status value.
        /// This is populated by a clsLUPortalRowStatus instance, which is
        /// an enumeration, PortalRowStatus stored in the TALMEVIK_Shared DLL.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks>Checks that the parent section and/or parent company has
        /// been finalised.  If the parent company and section has been finalised
        /// firstly and then the child employee becomes finalised, the child
        /// record will not be uploaded without this additional file.  The
        /// simple version above will only pick up the employee where the employee's
        /// finalised status has become true.</remarks>
        public bool GetPortalEmployeeRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus,  ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            // This picks up employees whose parent company or section was finalised before the
            // employee itself. Without it, those employees would not be selected for upload.
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try { blnResult = objDALPortalEmployee.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalEmployee); }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which are due for upload.  Pending upload = 0 or 1</summary>
        /// <param name="enmPortalRowStatus">The current row status value.
        /// This is populated by a clsLUPortalRowStatus instance, which is
        /// an enumeration, PortalRowStatus stored in the TALMEVIK_Shared DLL.</param>
        /// <param name="vlngPKCompany">The local primary key of the payroll
        /// company which is the parent of the employee data being shared
        /// with the Web Portal.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRowsByCompany(PortalRowStatus enmPortalRowStatus,
            int vlngPKCompany,
            ref dstPortalEmployee.tblPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try
            {
                // This fills the standard portal table rather than the extended view used by the
                // pending-upload queries.
                blnResult = objDALPortalEmployee.SelectRowsByCompany(enmPortalRowStatus,
                    vlngPKCompany, ref rdtPortalEmployee);
            }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which are due for upload.  Pending upload = 0 or 1</summary>
        /// <param name="enmPortalRowStatus">The current row status value.
        /// This is populated by a clsLUPortalRowStatus instance, which is
        /// an enumeration, PortalRowStatus stored in the TALMEVIK_Shared DLL.</param>
        /// <param name="vlngFKCompany">The local primary key of the payroll
        /// company which is the parent of the employee data being shared
        /// with the Web Portal.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus,
            int vlngFKCompany,
            ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try
            {
                // This returns pending rows filtered by the local company key, in the extended
                // view shape.
                blnResult = objDALPortalEmployee.SelectRowsPendingUploadByCompany(enmPortalRowStatus,
                    vlngFKCompany, ref rdtPortalEmployee);
            }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which are due for upload.  Pending upload = 0 or 1</summary>
        /// <param name="enmPortalRowStatus">The current row status value.
        /// This is populated by a clsLUPortalRowStatus instance, which is
        /// an enumeration, PortalRowStatus stored in the TALMEVIK_Shared DLL.</param>
        /// <param name="vlngFKSection">The local primary key of the payroll
        /// section which is the parent of the employee data being shared
        /// with the Web Portal.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRowsPendingUploadBySection(PortalRowStatus enmPortalRowStatus,
            int vlngFKSection,
            ref dstPortalEmployee.tblPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try
            {
                // This returns pending rows filtered by the local section key, in the standard
                // table shape.
                blnResult = objDALPortalEmployee.SelectRowsPendingUploadBySection
                    (enmPortalRowStatus, vlngFKSection, ref rdtPortalEmployee);
            }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which correspond to a primary key value of <paramref name="vintPK" /></summary>
        /// <param name="vintPK">The primary key of the portal employee required.</param>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRow(int vintPK,
            ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try { blnResult = objDALPortalEmployee.SelectRow(vintPK, ref rdtPortalEmployee); }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }

        /// <summary>Obtains a datatable of portal employees <paramref name="rdtPortalEmployee" />
        /// which is all records.  Pending upload = 0 or 1</summary>
        /// <param name="rdtPortalEmployee">A datatable of the type specified
        /// <remarks></remarks>
        public bool GetPortalEmployeeRows(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool blnResult = true;
            clsDALPortalEmployee objDALPortalEmployee = new clsDALPortalEmployee();
            //    Obtain row.
            try { blnResult = objDALPortalEmployee.SelectRows(ref rdtPortalEmployee); }
            catch (SqlException ex) { blnResult = false; throw ex; }
            catch (Exception ex) { blnResult = false; throw ex; }
            return blnResult;
        }           
    }
}
