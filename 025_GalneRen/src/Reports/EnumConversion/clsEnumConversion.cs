/*
 * Translates the report-type and report enumerations into fixed text, and translates stored
 * report-type text back into the enum. Each method runs one switch and hands its result back
 * through a ref parameter. The boolean return reports whether a mapping took place. The two
 * report-type methods are inverses built on the same five strings, so a type turned into text and
 * back gives the same value only while those strings stay identical in both switches. A failed
 * report-type lookup leaves the caller's ref argument as it was, so the caller must check the
 * return before using that argument. The report-name method works in one direction only, from a
 * Report value to a display string, and the class holds no state shared between calls.
 */
using System;
using System.Collections.Generic;
using GalneRen.Reports.Enums;

namespace GalneRen.Reports.EnumConversion
{
    /// <summary>
    /// The class declares no fields, so one instance can serve any number of calls in any order,
    /// and a fresh instance behaves the same as one already used.
    /// </summary>
    public class clsEnumConversion
    {


        /// <summary>
        /// Turns a ReportType into its stored text code. When the value matches a named case, the
        /// code is written into rstrReportType and the method returns true. Otherwise it returns
        /// false and leaves rstrReportType untouched, for example when an integer outside the named
        /// members has been cast to ReportType. Because the parameter is ref rather than out, the
        /// caller must pass an initialised variable. Example: ReportType.Employee writes "Employee"
        /// and returns true.
        /// </summary>
        public bool GetReportTypeConstantFromEnum(GalneRen.Reports.Enums.ReportType venmReportType, ref string rstrReportType)
        {

            // Each case assigns and then breaks to the shared return true below. Only the default
            // path returns early, so a miss is reported without writing to the output.
            switch (venmReportType)
            {

            case ReportType.None:
                // The code for no type is the non-empty word "None", which is distinct from both
                // null and an empty string.
                rstrReportType = "None";
                break;
            case ReportType.All:
                // This code carries a trailing space, making it four characters long.
                // GetReportTypeEnumFromConstant matches that exact text. Removing the space here
                // without also removing it there stops All from round-tripping, and trimming a
                // stored value before parsing makes the parse fail.
                rstrReportType = "All ";
                break;
            case ReportType.Company:
                // The text matches the member name exactly, and the reverse lookup relies on this
                // spelling and casing.
                rstrReportType = "Company";
                break;
            case ReportType.Employee:
                // Must stay character-for-character equal to the "Employee" case in the reverse
                // method, because string matching there is case-sensitive.
                rstrReportType = "Employee";
                break;
            case ReportType.Global:
                // The last named mapping. Any ReportType value not listed above reaches the
                // default branch instead.
                rstrReportType = "Global";
                break;
            // Reached by any ReportType member without a case here and by any integer cast to the
            // enum. Returning false is the only failure signal, since no exception is thrown.
            default:
                return false;
            }
            // Reached only after one of the five cases assigned rstrReportType, so true always
            // means the ref argument now holds a code.
            return true;
        }







        /// <summary>
        /// Inverse of GetReportTypeConstantFromEnum: parses a stored code back into a ReportType. A
        /// C# string switch compares by exact ordinal equality, so matching is case- and
        /// whitespace-sensitive, and both "company" and " Company" fail. A null vstrReportType
        /// matches no case and falls to default, returning false without throwing. On success
        /// renmReportType is overwritten. On failure it keeps the caller's value, so check the
        /// return before using it.
        /// </summary>
        public bool GetReportTypeEnumFromConstant(string vstrReportType, ref GalneRen.Reports.Enums.ReportType renmReportType)
        {

            // These constants must stay identical to those written by
            // GetReportTypeConstantFromEnum. Text produced by that method gives back the original
            // enum only while both lists agree.
            switch (vstrReportType)
            {

                // "None" parses successfully to ReportType.None and returns true. A caller that
                // treats None as absent must therefore test the enum value as well as the return.
                case "None":
                    renmReportType = ReportType.None;
                    break;
                // The trailing space is required: input "All " gives ReportType.All and true,
                // while "All" matches no case, falls to default and returns false.
                case "All ":
                    renmReportType = ReportType.All;
                    break;
                // Exact spelling is needed; "COMPANY" or "Company " returns false.
                case "Company":
                    renmReportType = ReportType.Company;
                    break;
                // Paired with the "Employee" code written by the forward method.
                case "Employee":
                    renmReportType = ReportType.Employee;
                    break;
                // The last case that succeeds. Every other input ends at the default branch below.
                case "Global":
                    renmReportType = ReportType.Global;
                    break;
                // Reached by empty strings, unknown words, text with different casing or extra
                // spaces, and null.
                default:
                    // renmReportType is never written on this path, so the caller's initial value
                    // survives a failed parse.
                    return false;
            }
            // Reached only after one of the five cases set renmReportType, so true here guarantees
            // a parsed value.
            return true;
        }







        /// <summary>
        /// Maps a Report value to the display name placed in the ref string vstrReportName. Each
        /// listed report's name is a fixed literal; for example, Report.CompanyDetails gives
        /// "Company Details". The switch has no default branch, so the method returns true for
        /// every input. That includes members whose case assigns nothing and integers cast to
        /// Report that match no case. In those situations vstrReportName keeps whatever the caller
        /// passed in. To learn whether a name was produced, a caller must compare the string with
        /// its value before the call.
        /// </summary>
        public bool GetReportNameFromEnum(Report venmReportNumber, ref string vstrReportName)
        {

            // Every case either assigns and breaks or only breaks. No case returns, so control
            // always reaches the single return true at the end.
            switch (venmReportNumber)
            {

                // Names are literals chosen case by case, not text built from the member
                // identifier at run time. Renaming a member therefore leaves its displayed name
                // unchanged, and editing a name here does not touch the enum.
                case Report.CompanyDetails:
                    vstrReportName = "Company Details";
                    break;
                case Report.DivisionsList:
                    vstrReportName = "Divisions List";
                    break;
                case Report.LocationsList:
                    vstrReportName = "Locations List";
                    break;
                case Report.DepartmentsList:
                    vstrReportName = "Departments List";
                    break;
                // The member's run-together "and" becomes a separate word in the name, which shows
                // that each literal is chosen per case.
                case Report.PaymentsandDeductionsList:
                    vstrReportName = "Payments and Deductions List";
                    break;
                case Report.NewEmployeeForm:
                    vstrReportName = "New Employee Form";
                    break;
                case Report.EmployeeRecordCard:
                    vstrReportName = "Employee Record Card";
                    break;
                case Report.EmployeeStatus:
                    vstrReportName = "Employee Status";
                    break;
                case Report.P11NIDeductionSheet:
                    // Each naming case writes exactly one literal and then breaks, so no two cases
                    // share a fall-through path. A new Report member needs both a case label and
                    // an assignment, or the method returns true with the name unset.
                    vstrReportName = "P11 NI Deduction Sheet";
                    break;
                case Report.P11TaxDeductionSheet:
                    vstrReportName = "P11 Tax Deduction Sheet";
                    break;
                case Report.P11SummarySheet:
                    vstrReportName = "P11 Summary Sheet";
                    break;
                case Report.CalculationAuditReport:
                    vstrReportName = "Calculation Audit Report";
                    break;
                case Report.TaxCreditsReport:
                    vstrReportName = "Tax Credits Report";
                    break;
                case Report.PayslipQC01:
                    // The form code stays inside the display name, so two payslip layouts with
                    // different codes return distinct strings.
                    vstrReportName = "Payslip QC01";
                    break;
                case Report.PayrollLabels:
                    vstrReportName = "Payroll Labels";
                    break;
                case Report.CashReceiptList:
                    vstrReportName = "Cash Receipt List";
                    break;
                case Report.ChequeList:
                    vstrReportName = "Cheque List";
                    break;
                case Report.BankGiros:
                    vstrReportName = "Bank Giros";
                    break;
                case Report.BankGiroList:
                    vstrReportName = "Bank Giro List";
                    break;
                case Report.AutopaySubmission:
                    // Written as "Autopay" with a lower-case p, while the AutoPayList case writes
                    // "AutoPay". A case-sensitive comparison treats the two words as different
                    // text.
                    vstrReportName = "Autopay Submission";
                    break;
                case Report.BACSFileListing:
                    vstrReportName = "BACS File Listing";
                    break;
                case Report.BOBSList:
                    vstrReportName = "BOBS List";
                    break;
                case Report.CoinAnalysis:
                    vstrReportName = "Coin Analysis";
                    break;
                case Report.PayrollSummary:
                    vstrReportName = "Payroll Summary";
                    break;
                case Report.AdditionsDeductionsAnalysis:
                    // The name uses an ampersand that the member name lacks. Any code that
                    // compares or stores this name has to match the ampersand exactly.
                    vstrReportName = "Additions & Deductions Analysis";
                    break;
                case Report.GLReport:
                    // Distinct from the "GL Export" and "GL Code" names further down, although all
                    // three begin with the same two letters.
                    vstrReportName = "GL Report";
                    break;
                case Report.PensionsAnalysis:
                    vstrReportName = "Pensions Analysis";
                    break;
                case Report.P14P60s:
                    // This name contains a slash, which the member name cannot. Code that turns
                    // report names into file names has to allow for the separator character.
                    vstrReportName = "P14/P60s";
                    break;
                case Report.P35ContinuationSheet:
                    vstrReportName = "P35 Continuation Sheet";
                    break;
                case Report.P45:
                    // A name can be as short as a bare form code. No minimum length or common
                    // prefix applies across names.
                    vstrReportName = "P45";
                    break;
                case Report.PayrollStatus:
                    vstrReportName = "Payroll Status";
                    break;
                case Report.SecurityPayslipDotMatrixQC33:
                    vstrReportName = "Security Payslip Dot Matrix QC33";
                    break;
                case Report.FaxpayList:
                    vstrReportName = "Faxpay List";
                    break;
                case Report.TelepayList:
                    vstrReportName = "Telepay List";
                    break;
                case Report.AddressPayslipQC11:
                    vstrReportName = "Address Payslip QC11";
                    break;
                case Report.PressureSealPayslip:
                    vstrReportName = "Pressure Seal Payslip";
                    break;
                case Report.PensionSchemeTypes:
                    vstrReportName = "Pension Scheme Types";
                    break;
                case Report.P45CalculationAuditReport:
                    vstrReportName = "P45 Calculation Audit Report";
                    break;
                case Report.CalculationAuditReport2001:
                    vstrReportName = "Calculation Audit Report 2001";
                    break;
                case Report.Rates:
                    vstrReportName = "Rates";
                    break;
                case Report.PayRates:
                    vstrReportName = "Pay Rates";
                    break;
                case Report.Payflow:
                    vstrReportName = "Payflow";
                    break;
                case Report.DetailedDecBalance:
                    vstrReportName = "Detailed Dec Balance";
                    break;
                case Report.DecBalanceSummary:
                    vstrReportName = "Dec Balance Summary";
                    break;
                case Report.UserPrivileges:
                    vstrReportName = "User Privileges";
                    break;
                case Report.PaymentSummary:
                    vstrReportName = "Payment Summary";
                    break;
                case Report.Anomalies:
                    vstrReportName = "Anomalies";
                    break;
                case Report.HOLIDAY:
                    // Returned in capitals exactly as the member is spelled, unlike the title case
                    // used by the surrounding cases.
                    vstrReportName = "HOLIDAY";
                    break;
                case Report.BulkPayAmendmentAuditreport:
                    vstrReportName = "Bulk Pay Amendment Audit report";
                    break;
                case Report.HolidayMaintenanceAuditreport:
                    // The final word starts with a lower-case r, so a case-sensitive comparison
                    // against "Audit Report" does not match.
                    vstrReportName = "Holiday Maintenance Audit report";
                    break;
                case Report.CynetecPayslip:
                    vstrReportName = "Cynetec Payslip";
                    break;
                case Report.TaxCodeUpliftAuditReport:
                    vstrReportName = "Tax Code Uplift Audit Report";
                    break;
                case Report.DetailedAEO:
                    vstrReportName = "Detailed AEO";
                    break;
                case Report.AEOSummary:
                    vstrReportName = "AEO Summary";
                    break;
                case Report.AuditTrail:
                    vstrReportName = "Audit Trail";
                    break;
                case Report.PensionDetails:
                    // The text holds two spaces between the words. A comparison against a
                    // single-spaced "Pension Details" fails, as does one made after collapsing
                    // whitespace.
                    vstrReportName = "Pension  Details";
                    break;
                case Report.PensionSummaryYTD:
                    // Also holds two spaces after the first word, matching the PensionDetails name
                    // above rather than the single-spaced "Pension Summary" and "Pension YTD"
                    // names further down.
                    vstrReportName = "Pension  Summary YTD";
                    break;
                case Report.ImportAnomaly:
                    vstrReportName = "Import Anomaly";
                    break;
                case Report.BatchSummary:
                    vstrReportName = "Batch Summary";
                    break;
                case Report.PayslipSummary:
                    vstrReportName = "Payslip Summary";
                    break;
                case Report.ReconciliationReport:
                    vstrReportName = "Reconciliation Report";
                    break;
                case Report.GLExport:
                    // Differs from the GLReport name only in its last word, so a match on the
                    // first three characters would catch both.
                    vstrReportName = "GL Export";
                    break;
                case Report.AutomatedPaymentList:
                    vstrReportName = "Automated Payment List";
                    break;
                case Report.AutoPayList:
                    vstrReportName = "AutoPay List";
                    break;
                case Report.EmployeeList:
                    vstrReportName = "Employee List";
                    break;
                case Report.BACSAuthorisation:
                    vstrReportName = "BACS Authorisation";
                    break;
                case Report.HolidayCredits:
                    vstrReportName = "Holiday Credits";
                    break;
                case Report.AverageHours:
                    vstrReportName = "Average Hours";
                    break;
                case Report.DepartmentCostingSummary:
                    vstrReportName = "Department Costing Summary";
                    break;
                case Report.DepartmentCostingTotals:
                    vstrReportName = "Department Costing Totals";
                    break;
                case Report.EmployeeCostingSummary:
                    vstrReportName = "Employee Costing Summary";
                    break;
                case Report.EmployeeNotesReport:
                    vstrReportName = "Employee Notes Report";
                    break;
                case Report.PayrollLabels38mm:
                    // Differs from the PayrollLabels name only by its suffix. "Payroll Labels" and
                    // "Payroll Labels 38mm" stay distinct, but a prefix match on the first also
                    // catches the second.
                    vstrReportName = "Payroll Labels 38mm";
                    break;
                case Report.EmployeeCostingDetails:
                    vstrReportName = "Employee Costing Details";
                    break;
                case Report.EmployeeAbsence:
                    vstrReportName = "Employee Absence";
                    break;
                case Report.TaxNIYearToDate:
                    vstrReportName = "Tax NI Year To Date";
                    break;
                case Report.StatutoryYearToDate:
                    vstrReportName = "Statutory Year To Date";
                    break;
                case Report.HMRCRemittanceAdvice:
                    vstrReportName = "HMRC Remittance Advice";
                    break;
                case Report.PressureSealPayslipOPHZ:
                    vstrReportName = "Pressure Seal Payslip OPHZ";
                    break;
                case Report.EmployeeAbsenceByType:
                    vstrReportName = "Employee Absence By Type";
                    break;
                case Report.AbsenceByPayPeriod:
                    vstrReportName = "Absence By Pay Period";
                    break;
                case Report.PensionSummary:
                    vstrReportName = "Pension Summary";
                    break;
                case Report.CompanyDivDepLoc:
                    // Contains two slashes, like the P14/P60s name, so the same care applies where
                    // names become paths.
                    vstrReportName = "Company Div/Dep/Loc";
                    break;
                case Report.DetailedHolidayCredits:
                    vstrReportName = "Detailed Holiday Credits";
                    break;
                case Report.EOYValidation:
                    vstrReportName = "EOY Validation";
                    break;
                case Report.EmployeeAddressList:
                    vstrReportName = "Employee Address List";
                    break;
                case Report.P60:
                    vstrReportName = "P60";
                    break;
                case Report.SageStyleSecurityDotMatrixSE33:
                    vstrReportName = "Sage Style Security Dot Matrix SE33";
                    break;
                case Report.SageStyleAddressDotMatrixSE37:
                    vstrReportName = "Sage Style Address Dot Matrix SE37";
                    break;
                case Report.DepartmentCostReport:
                    vstrReportName = "Department Cost Report";
                    break;
                case Report.P45TaxNIYeartoDate:
                    vstrReportName = "P45 Tax NI Year to Date";
                    break;
                case Report.EmployeeDetailsList:
                    vstrReportName = "Employee Details List";
                    break;
                case Report.HolidayCreditSummary:
                    vstrReportName = "Holiday Credit Summary";
                    break;
                case Report.TaxCreditDetails:
                    vstrReportName = "Tax Credit Details";
                    break;
                case Report.NewEmployees:
                    vstrReportName = "New Employees";
                    break;
                case Report.PayHistory:
                    vstrReportName = "Pay History";
                    break;
                case Report.TaxYTD:
                    vstrReportName = "Tax YTD";
                    break;
                case Report.FundingDeductionsandPayments:
                    // The comma appears only in the displayed name, not in the member identifier.
                    vstrReportName = "Funding, Deductions and Payments";
                    break;
                case Report.GLCode:
                    vstrReportName = "GL Code";
                    break;
                case Report.NIYTD:
                    vstrReportName = "NI YTD";
                    break;
                case Report.PensionYTD:
                    vstrReportName = "Pension YTD";
                    break;
                case Report.TaxCreditsandStudentLoanYTD:
                    vstrReportName = "Tax Credits and Student Loan YTD";
                    break;
                case Report.PaymentsList:
                    vstrReportName = "Payments List";
                    break;
                case Report.CompanyList:
                    vstrReportName = "Company List";
                    break;
                case Report.MasterMailer:
                    vstrReportName = "Master Mailer";
                    break;
                case Report.IRBACS:
                    vstrReportName = "IR BACS";
                    break;
                case Report.P35Details:
                    vstrReportName = "P35 Details";
                    break;
                case Report.EOYStatus:
                    vstrReportName = "EOY Status";
                    break;
                case Report.P38ADetails:
                    vstrReportName = "P38A Details";
                    break;
                case Report.P38AStatus:
                    vstrReportName = "P38A Status";
                    break;
                case Report.EmployeeEmail:
                    vstrReportName = "Employee Email";
                    break;
                case Report.MultiPeriodPayslip:
                    vstrReportName = "Multi Period Payslip";
                    break;
                case Report.P45Part1StatusReport:
                    vstrReportName = "P45 Part 1 Status Report";
                    break;
                case Report.P45Part3StatusReport:
                    vstrReportName = "P45 Part 3 Status Report";
                    break;
                case Report.P46StatusReport:
                    vstrReportName = "P46 Status Report";
                    break;
                case Report.UserDefinedLabels:
                    vstrReportName = "User Defined Labels";
                    break;
                case Report.WNUStatusReport:
                    vstrReportName = "WNU Status Report";
                    break;
                case Report.CustomMonthlyPayslip:
                    vstrReportName = "Custom Monthly Payslip";
                    break;
                case Report.AuditCompanyImport:
                    vstrReportName = "Audit Company Import";
                    break;
                case Report.P60PressureSeal:
                    vstrReportName = "P60 Pressure Seal";
                    break;
                case Report.SelfSealPayslipMailerQC21:
                    vstrReportName = "Self Seal Payslip Mailer QC21";
                    break;
                case Report.P38ADeclaration:
                    vstrReportName = "P38A Declaration";
                    break;
                case Report.FBIResponseMessages:
                    vstrReportName = "FBI Response Messages";
                    break;
                case Report.CISMonthlyReturn:
                    vstrReportName = "CIS Monthly Return";
                    break;
                case Report.SubcontractorDetails:
                    vstrReportName = "Subcontractor Details";
                    break;
                case Report.CISMonthlyReturnStatusReport:
                    vstrReportName = "CIS Monthly Return Status Report";
                    break;
                case Report.CISVerificationStatusReport:
                    vstrReportName = "CIS Verification Status Report";
                    break;
                case Report.JobCosting:
                    vstrReportName = "Job Costing";
                    break;
                case Report.CISDeclarations:
                    vstrReportName = "CIS Declarations";
                    break;
                case Report.CISDeductionStatements:
                    vstrReportName = "CIS Deduction Statements";
                    break;
                case Report.PressureSeal12X377SZ:
                    // The alphanumeric code is carried through unchanged as part of the name.
                    vstrReportName = "Pressure Seal 12X377SZ";
                    break;
                case Report.PayslipCheque:
                    vstrReportName = "Payslip Cheque";
                    break;
                case Report.Retention:
                    vstrReportName = "Retention";
                    break;
                case Report.RetentionSummary:
                    vstrReportName = "Retention Summary";
                    break;
                case Report.RetentionDetail:
                    vstrReportName = "Retention Detail";
                    break;
                case Report.UmbrellaPayslip:
                    vstrReportName = "Umbrella Payslip";
                    break;
                case Report.TaxCodeException:
                    vstrReportName = "Tax Code Exception";
                    break;
                case Report.SalaryException:
                    vstrReportName = "Salary Exception";
                    break;
                case Report.NICodeException:
                    vstrReportName = "NI Code Exception";
                    break;
                case Report.PayException:
                    vstrReportName = "Pay Exception";
                    break;
                case Report.P46:
                    vstrReportName = "P46";
                    break;
                case Report.GlobalCompanyList:
                    vstrReportName = "Global Company List";
                    break;
                case Report.NewEmployeesRecordCard:
                    vstrReportName = "New Employees Record Card";
                    break;
                case Report.LeaverEmployeesRecordCard:
                    vstrReportName = "Leaver Employees Record Card";
                    break;
                case Report.MessageReceiptUnmatchedCompany:
                    vstrReportName = "Message Receipt Unmatched Company";
                    break;
                case Report.MessageReceiptAnomalybyCompany:
                    vstrReportName = "Message Receipt Anomaly by Company";
                    break;
                case Report.MessageReceiptP6:
                    vstrReportName = "Message Receipt P6";
                    break;
                case Report.MessageReceiptP9:
                    vstrReportName = "Message Receipt P9";
                    break;
                case Report.MessageReceiptStudentLoan1:
                    vstrReportName = "Message Receipt Student Loan 1";
                    break;
                case Report.MessageReceiptStudentLoan2:
                    vstrReportName = "Message Receipt Student Loan 2";
                    break;
                case Report.MessageReceiptNotifications:
                    vstrReportName = "Message Receipt Notifications";
                    break;
                case Report.CypherSealPayslip:
                    vstrReportName = "Cypher Seal Payslip";
                    break;
                case Report.PayslipsNotEmailed:
                    vstrReportName = "Payslips Not Emailed";
                    break;
                case Report.P60HandSealPS60:
                    vstrReportName = "P60 Hand Seal PS60";
                    break;
                case Report.P60PressureSealPS66:
                    vstrReportName = "P60 Pressure Seal PS66";
                    break;
                case Report.P45PlainPaper:
                    vstrReportName = "P45 Plain Paper";
                    break;
                case Report.P46ExPat:
                    // Adds a hyphen that the member name lacks. The ExPat status case below writes
                    // the same hyphenated form.
                    vstrReportName = "P46 Ex-Pat";
                    break;
                case Report.P46ExPatStatus:
                    vstrReportName = "P46 Ex-Pat Status";
                    break;
                case Report.NINumberException:
                    vstrReportName = "NI Number Exception";
                    break;
                case Report.PayslipFanfold10x6:
                    // Spaces are inserted around the x, so the name reads "10 x 6" while the
                    // member runs the characters together.
                    vstrReportName = "Payslip Fanfold 10 x 6";
                    break;
                case Report.StartDocumentnotReceived:
                    vstrReportName = "Start Document not Received";
                    break;
                case Report.P46PensionStatus:
                    vstrReportName = "P46 Pension Status";
                    break;
                case Report.BulkEmployeeAdditionDeductionAudit:
                    vstrReportName = "Bulk Employee Addition Deduction Audit";
                    break;
                case Report.PayslipCL95:
                    // The name adds a space between the letters and the digits that the member
                    // lacks.
                    vstrReportName = "Payslip CL 95";
                    break;
                case Report.EmployerLiability:
                    vstrReportName = "Employer Liability";
                    break;
                case Report.MachineSealPayslipMailerQC99:
                    vstrReportName = "Machine Seal Payslip Mailer QC99";
                    break;
                case Report.ElectronicP60:
                    vstrReportName = "Electronic P60";
                    break;
                case Report.PDVChanges:
                    vstrReportName = "PDV Changes";
                    break;
                case Report.EmployercopyofEOYdetailsfiledonline:
                    vstrReportName = "Employer copy of EOY details filed online";
                    break;
                case Report.CMECDEOReport:
                    vstrReportName = "CMEC DEO Report";
                    break;
                case Report.LeaversEmployeeRecordCardList:
                    vstrReportName = "Leavers Employee Record Card List";
                    break;
                case Report.PaymentstoHMRC:
                    vstrReportName = "Payments to HMRC";
                    break;
                case Report.RTIDataCheck:
                    vstrReportName = "RTI Data Check";
                    break;
                case Report.RTIFPSStatusReport:
                    vstrReportName = "RTI FPS Status Report";
                    break;
                case Report.RTIEPSStatusReport:
                    vstrReportName = "RTI EPS Status Report";
                    break;
                case Report.SageSelfSealMailer:
                    vstrReportName = "Sage Self Seal Mailer";
                    break;
                case Report.Umbrella2:
                    vstrReportName = "Umbrella 2";
                    break;
                case Report.QuarterlytaxReport:
                    vstrReportName = "Quarterly tax Report";
                    break;
                case Report.RTILogReport:
                    vstrReportName = "RTI Log Report";
                    break;
                case Report.SageJournalExport:
                    vstrReportName = "Sage Journal Export";
                    break;
                case Report.AutoEnrolementHistory:
                    vstrReportName = "Auto Enrolement History";
                    break;
                case Report.HMRCPaymentsExport:
                    vstrReportName = "HMRC Payments Export";
                    break;
                case Report.RTIFPSSubmissions:
                    vstrReportName = "RTI FPS Submissions";
                    break;
                case Report.RTIEPSSubmissions:
                    vstrReportName = "RTI EPS Submissions";
                    break;
                case Report.RTIEPSPayrollStatus:
                    vstrReportName = "RTI EPS Payroll Status";
                    break;
                case Report.NVRStatus:
                    vstrReportName = "NVR Status";
                    break;
                case Report.BoxedSageSelfSealPayslip:
                    vstrReportName = "Boxed Sage Self Seal Payslip";
                    break;
                case Report.AutoEnrolmentGeneralNoticeA:
                    vstrReportName = "Auto Enrolment General Notice A";
                    break;
                case Report.AutoEnrolmentLetter1Postponement:
                    vstrReportName = "Auto Enrolment Letter 1 Postponement";
                    break;
                case Report.AutoEnrolmentLetter216thBirthday:
                    // The member runs the letter number and the birthday digits together; the name
                    // separates them into "Letter 2" and "16th Birthday".
                    vstrReportName = "Auto Enrolment Letter 2 16th Birthday";
                    break;
                case Report.MeritPayslip:
                    vstrReportName = "Merit Payslip";
                    break;
                case Report.AutoEnrolmentLetter1NoPostponement:
                    vstrReportName = "Auto Enrolment Letter 1 No Postponement";
                    break;
                case Report.AutoEnrolmentActivityHistory:
                    vstrReportName = "Auto Enrolment Activity History";
                    break;
                case Report.EOYDeclaration:
                    vstrReportName = "EOY Declaration";
                    break;
                case Report.AutoEnrolmentLetter2NoPostponement:
                    vstrReportName = "Auto Enrolment Letter 2 No Postponement";
                    break;
                case Report.AutoEnrolmentLetter3NoPostponement:
                    vstrReportName = "Auto Enrolment Letter 3 No Postponement";
                    break;
                case Report.AutoEnrolmentLetter4:
                    vstrReportName = "Auto Enrolment Letter 4";
                    break;
                case Report.AutoEnrolmentCostAnalysis:
                    vstrReportName = "Auto Enrolment Cost Analysis";
                    break;
                case Report.EOYDeclarationStatus:
                    vstrReportName = "EOY Declaration Status";
                    break;
                case Report.EmployeePayAdvice:
                    vstrReportName = "Employee Pay Advice";
                    break;
                case Report.RTIFPSSubmissionDetail:
                    vstrReportName = "RTI FPS Submission Detail";
                    break;
                case Report.SMPForecast:
                    vstrReportName = "SMP Forecast";
                    break;
                case Report.EYUReport:
                    vstrReportName = "EYU Report";
                    break;
                case Report.IrregularPaymentReport:
                    vstrReportName = "Irregular Payment Report";
                    break;
                case Report.EnrolmentStagingList:
                    vstrReportName = "Enrolment Staging List";
                    break;
                case Report.EnrolmentEmployeeAssessment:
                    vstrReportName = "Enrolment Employee Assessment";
                    break;
                case Report.Invoice:
                    // A single-word name, identical to its member.
                    vstrReportName = "Invoice";
                    break;
                case Report.HMRCP32Report:
                    vstrReportName = "HMRC P32 Report";
                    break;
                case Report.PaySpreadsheet:
                    // The last case that produces a name. Each case after it only breaks.
                    vstrReportName = "Pay Spreadsheet";
                    break;
                // From here to the end of the switch, each case only breaks and vstrReportName is
                // not assigned. The method still returns true, with the string the caller
                // supplied. Example: a caller passes "Unknown" with Report.SE33 and gets back
                // "Unknown" and true.
                case Report.SE33:
                    break;
                case Report.PressureSealPayslipHZ35:
                    break;
                // No name is produced for this member, even though the year appears in its
                // identifier.
                case Report.P45PayrollStatus2021:
                    break;
                case Report.P46PayrollStatus2021:
                    break;
                case Report.P60AbbreviateScheme:
                    break;
                // Listed explicitly, yet it behaves exactly like a value with no case at all,
                // because the switch has no default and the case body is empty.
                case Report.SageStyleSecurityWindowSE330:
                    break;
                case Report.SageStyleSecurityWindowNoCompany:
                    break;
                case Report.SageStyleAddressDotMatrixSE370:
                    break;
                case Report.StartupEmployeeHoldingList:
                    break;
                // The final listed member. It also assigns nothing, so the caller's string passes
                // through untouched.
                case Report.ElectronicMailerMonthly:
                    break;
            }
            // Reached from every path, so true here does not confirm that vstrReportName was set.
            // In the two report-type methods, by contrast, true guarantees an assignment.
            return true;
        }


    }
}
