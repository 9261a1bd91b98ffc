/*
 * Fetches auto-enrolment pension earnings thresholds from the PAYEX engine, records a worker
 * postponement date on one stored employee row, and supports exporting employees to a CSV file.
 * The threshold lookup runs one PAYEX pension calculation for the tax year the payroll is in, then
 * picks the weekly, multi-week, monthly, quarterly, half-yearly or annual set of figures by
 * pay-frequency text. The postponement update loads the employee through an instance of
 * clsEmployee, changes one column and saves the row back through the same instance. The nested
 * export class points all CSV output at one appended file, and its nested fields class holds one
 * property per exported column.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Datasets;
using DL = DORVAVO.Datasets.Standard.dstEmployee;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public partial class clsEmployee
    {
        /// <summary>
        /// Hands back three figures through the ref arguments: the qualifying-earnings upper
        /// threshold, the auto-enrolment trigger and the qualifying-earnings lower threshold, all
        /// for the given pay frequency. Because they are ref rather than out, the caller's own
        /// values survive whenever no case matches.
        /// </summary>
        public static void ReturnAEPensionEarningThresholds(string strPayFrequency, ref double rdblAutoEnroleUEL, ref double rdblAutoEnroleTrigger, ref double rdblPensionQualEarnLET)
        {
            BELDAVO.PAYEX pensiondata = new BELDAVO.PAYEX();
            pensiondata.PIN = "YOUR-PAYEX-PIN";
            // PAYEX takes the year in which the tax year starts.
            pensiondata.TaxYear = Convert.ToInt16(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year);
            // PIN, TaxYear and PAYErr are all set before Pension() runs, and the switch below
            // reads the WorkplacePension properties only after that call.
            pensiondata.PAYErr = 32767;
            pensiondata.Pension();

            // Matching is exact and case-sensitive, so "Weekly" and "2-weekly" must be passed with
            // exactly this capitalisation; "weekly" or "Monthly " would fall to default.
            switch (strPayFrequency)
            {
                case "Weekly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUETWeekly;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTriggerWeekly;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLETWeekly;

                    break;

                case "2-weekly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUET2Weekly;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTrigger2Weekly;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLET2Weekly;
                    break;

                case "4-weekly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUET4Weekly;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTrigger4Weekly;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLET4Weekly;
                    break;

                case "Monthly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUETMonthly;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTriggerMonthly;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLETMonthly;
                    break;

                case "Quarterly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUETQuarterly;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTriggerQuarterly;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLETQuarterly;
                    break;

                // The "Half-Yearly" text maps to the properties named Biannually.
                case "Half-Yearly":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUETBiannually;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTriggerBiannually;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLETBiannually;
                    break;

                case "Annual":
                    rdblAutoEnroleUEL = pensiondata.WorkplacePensionQualEarnUETAnnually;
                    rdblAutoEnroleTrigger = pensiondata.WorkplacePensionAutoEnroleTriggerAnnually;
                    rdblPensionQualEarnLET = pensiondata.WorkplacePensionQualEarnLETAnnually;
                    break;
                // Any other text, and a null string, lands here and assigns nothing, so all three
                // ref values keep whatever the caller put in them.
                default:
                    break;

            }
        }

        /// <summary>
        /// Returns true only when the employee row is found and SaveRow reports success. A missing
        /// employee returns false without an exception.
        /// </summary>
        public static bool SetWorkerPostponementDate(int vintPKEmployee, DateTime dtmWorkerPostponement)
        {
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtblEmployee = new dstEmployee.tblEmployeeDataTable();
            bool blnReturn = false;
            int intError = 0;
            List<clsBLLMessage> strError = new List<clsBLLMessage>();

            try
            {
                // GetEmployeeRow fills dtblEmployee on the same objEmployee instance that later
                // saves it, so the row being saved belongs to the table this call loaded.
                if (objEmployee.GetEmployeeRow(vintPKEmployee, ref dtblEmployee))
                {
                    // Only the first row of the returned table is updated, on the assumption that
                    // the primary key matches a single row.
                    dtblEmployee[0].dtmWorkerPostponeDate = dtmWorkerPostponement;

                    // intError and strError receive SaveRow's error details, but they are local,
                    // so the caller learns only the bool result.
                    blnReturn = objEmployee.SaveRow(dtblEmployee[0], ref intError, ref strError);

                }


            }
            catch (Exception)
            {
                // A bare throw rethrows with the original stack trace, so failures from loading or
                // saving reach the caller unchanged.
                throw;
            }
            return blnReturn;
        }



        public partial class clsEmployeeExport : clsExport.clsExportFilefromDataTable
        {

            /// <summary>
            /// The result starts as true and nothing in the try block changes it. The only
            /// exception that can leave here is one raised while constructing clsEmployeeValidate.
            /// </summary>
            public override bool ValidateField(string strFieldName, string strFieldValue, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnReturn = true;
                clsEmployeeValidate objEmployee = new clsEmployeeValidate();

                try
                {

                }
                catch (Exception ex)
                {

                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Whatever file name and append flag the caller passes, the base writer receives
            /// "Employee.csv" with append on. Headers, data, path and company name go through
            /// unchanged.
            /// </summary>
            public override bool CreateCSVFile(string vstrColumnHeaders, string vstrData, string vstrPath, string vstrFileName, string vstrCompanyName, bool vblnAppend, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnReturn = true;

                try
                {
                    // The parameters are reassigned locally before the base call, so repeated
                    // exports add to one Employee.csv in vstrPath rather than overwriting it or
                    // creating differently named files.
                    vstrFileName = "Employee.csv";
                    vblnAppend = true;

                    // The base method's bool result is not kept, so this override returns true
                    // every time the base call completes without throwing.
                    base.CreateCSVFile(vstrColumnHeaders, vstrData, vstrPath, vstrFileName, vstrCompanyName, vblnAppend, ref rlsMessage);
                }
                catch (Exception ex)
                {
                    throw ex;
                }
                return blnReturn;
            }

            public partial class clsEmployeeExportFields
            {

                /// <summary>
                /// Most values, including DOB, join and leave dates, are held as text, while a few
                /// dates are DateTime and the numeric fields are int or float.
                /// </summary>
                public string strStaffNo { get; set; }
                public string strTitle { get; set; }
                public string strSurname { get; set; }
                public string strForenames { get; set; }
                public string strSalutation { get; set; }
                /// <summary>
                /// DefaultValue only attaches metadata for designers and serializers that read it.
                /// It does not initialise the property, so this string still starts as null.
                /// </summary>
                [System.ComponentModel.DefaultValue(0)]
                public string strGender { get; set; }
                public string strEmailAddress { get; set; }
                public string strAddress1 { get; set; }
                public string strAddress2 { get; set; }
                public string strAddress3 { get; set; }
                public string strAddress4 { get; set; }
                public string strPostcode { get; set; }
                public string strPhoneNumber { get; set; }
                public string strMaritalStatus { get; set; }
                public string strDOB { get; set; }
                public string strJoinDate { get; set; }
                public string strLeaveDate { get; set; }
                public string strDirector { get; set; }
                /// <summary>
                /// DateTime properties that are never assigned hold DateTime.MinValue rather than
                /// null, so a caller cannot tell "no date" from that value.
                /// </summary>
                public DateTime dtmDirectorDate { get; set; }
                public string strCurTaxCode { get; set; }
                public string strCumulativeTaxBasis { get; set; }
                [System.ComponentModel.DefaultValue(0)]
                public int lngCalculationType { get; set; }
                public string strNINumber { get; set; }
                public string strNICode { get; set; }
                /// <summary>
                /// The attribute carries a double 0 while the property is a float. By language
                /// rules an unset float property is 0 either way.
                /// </summary>
                [System.ComponentModel.DefaultValue(0d)]
                public float dblPayRate { get; set; }
                public string strSalaried { get; set; }
                [System.ComponentModel.DefaultValue(0d)]
                public float dblSalary { get; set; }
                public DateTime dtmPayDate { get; set; }
                [System.ComponentModel.DefaultValue(0d)]
                public float dblStdHours { get; set; }
                /// <summary>
                /// Like the other int properties, this starts at 0 when unset, which also matches
                /// the declared DefaultValue.
                /// </summary>
                [System.ComponentModel.DefaultValue(0)]
                public int lngCurTaxPeriodWM { get; set; }
                public string strHolidayHours { get; set; }
                public float dblHolsAllowance { get; set; }
                public float dblHolsTaken { get; set; }
                public float dblP45GP { get; set; }
                public float dblP45Tax { get; set; }
                public string strIRPRNumber { get; set; }
                public string strBankName { get; set; }
                public string strBankSortCode { get; set; }
                public string strBankBranch { get; set; }
                public string strBankAccountNo { get; set; }
                public string strBankAccountName { get; set; }
                public string strBSocRollNo { get; set; }
                public string strBOBSAutopayNo { get; set; }
                public string strDepartmentName { get; set; }
                public string strDivisionName { get; set; }
                public string strLocationName { get; set; }
                public string strPayrollStatus { get; set; }
                public string strPaymentMethod { get; set; }
                public string strPayFrequency { get; set; }
                public string strPaymentType { get; set; }
                public string strUserDefinedFlag1 { get; set; }
                public string strUserDefinedFlag2 { get; set; }
                public string strUserDefinedFlag3 { get; set; }
                public string strUserDefinedFlag4 { get; set; }
                public string strUserDefinedFlag5 { get; set; }
                public string strNewTaxCode { get; set; }
                public string strNewTaxCodeTaxBasis { get; set; }
                public DateTime dtmNewTaxCodeEffectiveDate { get; set; }
                public DateTime dtmSLoanStopDate { get; set; }
                public string strEmailPassword { get; set; }
                public string strClientNumber { get; set; }
                public string strSLoan { get; set; }
                public string strSubcontractor { get; set; }
                /// <summary>
                /// lngBusinessType and lngP46Option below are plain ints, so an unset value of 0
                /// cannot be told apart from an explicit 0.
                /// </summary>
                [System.ComponentModel.DefaultValue(0)]
                public int lngBusinessType { get; set; }
                public string strSubConUTR { get; set; }
                public string strVerificationNo { get; set; }
                public string strTradingName { get; set; }
                public string strCoRegNo { get; set; }
                public string strPartnershipUTR { get; set; }
                public string strPartnershipName { get; set; }
                [System.ComponentModel.DefaultValue(0)]
                public int lngP46Option { get; set; }
                public string strPassportNo { get; set; }
                public string strForeignCountry { get; set; }
                public string strIrregularPayment { get; set; }
                public string strNormalHoursWorked { get; set; }
                /// <summary>
                /// dblHolidayCredits and dblHolidayGPPer are floats, so like dblPayRate and
                /// dblSalary they keep only about seven significant digits.
                /// </summary>
                public float dblHolidayCredits { get; set; }
                public float dblHolidayGPPer { get; set; }
                public string strTaxDistrict { get; set; }
                public DateTime dtmDateLeft { get; set; }
                public string strTaxCode { get; set; }
                public string strPrevEmpCumulativeTaxBasis { get; set; }
                public string strPrevEmpSloan { get; set; }
                public string strTaxRef { get; set; }
                public string strWeekly { get; set; }
            }
        }

    }
}
