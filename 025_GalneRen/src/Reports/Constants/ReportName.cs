/*
 * Gathers the report display names as public string constants on one class, one field per report,
 * each field name in upper case with words joined by underscores. Being const, every value is
 * copied into the code that refers to it at compile time, so changing a text means rebuilding that
 * code as well. The names follow no alphabetical order; related reports tend to sit in runs, and
 * because const fields carry no position, a new one can go anywhere.
 */
using System;
using System.Collections.Generic;

namespace GalneRen.Reports.Constants
{
    /// <summary>
    /// Holds no state and no methods; const fields are implicitly static, so callers read them
    /// through the class name.
    /// </summary>
    public class ReportName
    {
        /// <summary>
        /// Company structure lists open the set: the company, its divisions, locations and
        /// departments, then the payments and deductions list.
        /// </summary>
        public const string strCOMPANY_DETAILS = "Company Details";
        public const string strDIVISIONS_LIST = "Divisions List";
        public const string strLOCATIONS_LIST = "Locations List";
        public const string strDEPARTMENTS_LIST = "Departments List";
        public const string strPAYMENTS_AND_DEDUCTIONS_LIST = "Payments and Deductions List";
        /// <summary>
        /// The record card text reappears inside the later new-starter and leaver record card
        /// names, so code that picks a report should compare whole strings.
        /// </summary>
        public const string strNEW_EMPLOYEE_FORM = "New Employee Form";
        public const string strEMPLOYEE_RECORD_CARD = "Employee Record Card";
        public const string strEMPLOYEE_STATUS = "Employee Status";
        /// <summary>
        /// The three P11 sheets share the "P11 " prefix and differ only in the words after it.
        /// </summary>
        public const string strP11_NI_DEDUCTION_SHEET = "P11 NI Deduction Sheet";
        public const string strP11_TAX_DEDUCTION_SHEET = "P11 Tax Deduction Sheet";
        public const string strP11_SUMMARY_SHEET = "P11 Summary Sheet";
        /// <summary>
        /// This text is also the start of strCALCULATION_AUDIT_REPORT_2001 and is contained in
        /// strP45_CALCULATION_AUDIT_REPORT, so a prefix or contains test would catch all three.
        /// </summary>
        public const string strCALCULATION_AUDIT_REPORT = "Calculation Audit Report";
        public const string strTAX_CREDITS_REPORT = "Tax Credits Report";
        /// <summary>
        /// Payslip layout names carry their code, such as QC01 here, inside the text itself; no
        /// separate field holds the code.
        /// </summary>
        public const string strPAYSLIP_QC01 = "Payslip QC01";
        public const string strPAYROLL_LABELS = "Payroll Labels";
        /// <summary>
        /// Payment listings follow, one per medium: cash receipts, cheques, bank giros and their
        /// list, Autopay, BACS and BOBS, then coin analysis.
        /// </summary>
        public const string strCASH_RECEIPT_LIST = "Cash Receipt List";
        public const string strCHEQUE_LIST = "Cheque List";
        public const string strBANK_GIROS = "Bank Giros";
        public const string strBANK_GIRO_LIST = "Bank Giro List";
        public const string strAUTOPAY_SUBMISSION = "Autopay Submission";
        public const string strBACS_FILE_LISTING = "BACS File Listing";
        public const string strBOBS_LIST = "BOBS List";
        public const string strCOIN_ANALYSIS = "Coin Analysis";
        public const string strPAYROLL_SUMMARY = "Payroll Summary";
        /// <summary>
        /// This text uses "&amp;" where other names such as strPAYMENTS_AND_DEDUCTIONS_LIST use
        /// "and", so a search on the word must allow for both forms.
        /// </summary>
        public const string strADDITIONS_DEDUCTIONS_ANALYSIS = "Additions & Deductions Analysis";
        public const string strGL_REPORT = "GL Report";
        public const string strPENSIONS_ANALYSIS = "Pensions Analysis";
        /// <summary>
        /// This value and strCOMPANY_DIV_DEP_LOC contain a slash, a character Windows does not
        /// allow in file names, so neither can be used unchanged as one.
        /// </summary>
        public const string strP14_P60S = "P14/P60s";
        public const string strP35_CONTINUATION_SHEET = "P35 Continuation Sheet";
        public const string strP45 = "P45";
        public const string strPAYROLL_STATUS = "Payroll Status";
        /// <summary>
        /// Security, fax, telepay, address and pressure seal outputs follow; as with the payslips,
        /// codes such as QC33 and QC11 sit inside the text.
        /// </summary>
        public const string strSECURITY_PAYSLIP_DOT_MATRIX_QC33 = "Security Payslip Dot Matrix QC33";
        public const string strFAXPAY_LIST = "Faxpay List";
        public const string strTELEPAY_LIST = "Telepay List";
        public const string strADDRESS_PAYSLIP_QC11 = "Address Payslip QC11";
        public const string strPRESSURE_SEAL_PAYSLIP = "Pressure Seal Payslip";
        public const string strPENSION_SCHEME_TYPES = "Pension Scheme Types";
        public const string strP45_CALCULATION_AUDIT_REPORT = "P45 Calculation Audit Report";
        public const string strCALCULATION_AUDIT_REPORT_2001 = "Calculation Audit Report 2001";
        /// <summary>
        /// "Rates" is a suffix of "Pay Rates" on the next line; only an exact comparison keeps the
        /// two reports apart.
        /// </summary>
        public const string strRATES = "Rates";
        public const string strPAY_RATES = "Pay Rates";
        public const string strPAYFLOW = "Payflow";
        /// <summary>
        /// A detailed and a summary form of one report are named "Detailed X" and "X Summary", a
        /// pattern repeated for AEO and, with a singular "Credit" in the summary, for holiday
        /// credits.
        /// </summary>
        public const string strDETAILED_DEC_BALANCE = "Detailed Dec Balance";
        public const string strDEC_BALANCE_SUMMARY = "Dec Balance Summary";
        public const string strUSER_PRIVILEGES = "User Privileges";
        public const string strPAYMENT_SUMMARY = "Payment Summary";
        public const string strANOMALIES = "Anomalies";
        public const string strHOLIDAY = "HOLIDAY";
        /// <summary>
        /// Audit reports for bulk pay amendments, holiday maintenance and tax code uplift are
        /// spread among other reports rather than grouped, so search the whole class before adding
        /// another audit name.
        /// </summary>
        public const string strBULK_PAY_AMENDMENT_AUDIT_REPORT = "Bulk Pay Amendment Audit report";
        public const string strHOLIDAY_MAINTENANCE_AUDIT_REPORT = "Holiday Maintenance Audit report";
        public const string strCYNETEC_PAYSLIP = "Cynetec Payslip";
        public const string strTAX_CODE_UPLIFT_AUDIT_REPORT = "Tax Code Uplift Audit Report";
        public const string strDETAILED_AEO = "Detailed AEO";
        public const string strAEO_SUMMARY = "AEO Summary";
        public const string strAUDIT_TRAIL = "Audit Trail";
        public const string strPENSION_DETAILS = "Pension  Details";
        public const string strPENSION_SUMMARY_YTD = "Pension  Summary YTD";
        /// <summary>
        /// "GL Export" shares the "GL " prefix with strGL_REPORT above and strGL_CODE below; pick
        /// the exact constant rather than matching by prefix.
        /// </summary>
        public const string strIMPORT_ANOMALY = "Import Anomaly";
        public const string strBATCH_SUMMARY = "Batch Summary";
        public const string strPAYSLIP_SUMMARY = "Payslip Summary";
        public const string strRECONCILIATION_REPORT = "Reconciliation Report";
        public const string strGL_EXPORT = "GL Export";
        public const string strAUTOMATED_PAYMENT_LIST = "Automated Payment List";
        /// <summary>
        /// A case-sensitive comparison treats "AutoPay" here and "Autopay" in strAUTOPAY_SUBMISSION
        /// as different spellings.
        /// </summary>
        public const string strAUTOPAY_LIST = "AutoPay List";
        public const string strEMPLOYEE_LIST = "Employee List";
        public const string strBACS_AUTHORISATION = "BACS Authorisation";
        public const string strHOLIDAY_CREDITS = "Holiday Credits";
        public const string strAVERAGE_HOURS = "Average Hours";
        /// <summary>
        /// Costing reports exist at department level (summary, totals and, further down, a cost
        /// report) and at employee level (summary and details).
        /// </summary>
        public const string strDEPARTMENT_COSTING_SUMMARY = "Department Costing Summary";
        public const string strDEPARTMENT_COSTING_TOTALS = "Department Costing Totals";
        public const string strEMPLOYEE_COSTING_SUMMARY = "Employee Costing Summary";
        public const string strEMPLOYEE_NOTES_REPORT = "Employee Notes Report";
        /// <summary>
        /// Adds "38mm" to the strPAYROLL_LABELS text, so the two are separate reports with the same
        /// stem.
        /// </summary>
        public const string strPAYROLL_LABELS_38MM = "Payroll Labels 38mm";
        public const string strEMPLOYEE_COSTING_DETAILS = "Employee Costing Details";
        /// <summary>
        /// "Employee Absence" is the start of "Employee Absence By Type" a few lines down.
        /// </summary>
        public const string strEMPLOYEE_ABSENCE = "Employee Absence";
        /// <summary>
        /// Year-to-date reports use two spellings, "Year To Date" here and "YTD" in strTAX_YTD,
        /// strNI_YTD, strPENSION_YTD and others, so a text search for one spelling misses the
        /// other.
        /// </summary>
        public const string strTAX_NI_YEAR_TO_DATE = "Tax NI Year To Date";
        public const string strSTATUTORY_YEAR_TO_DATE = "Statutory Year To Date";
        public const string strHMRC_REMITTANCE_ADVICE = "HMRC Remittance Advice";
        public const string strPRESSURE_SEAL_PAYSLIP_OPHZ = "Pressure Seal Payslip OPHZ";
        public const string strEMPLOYEE_ABSENCE_BY_TYPE = "Employee Absence By Type";
        public const string strABSENCE_BY_PAY_PERIOD = "Absence By Pay Period";
        public const string strPENSION_SUMMARY = "Pension Summary";
        public const string strCOMPANY_DIV_DEP_LOC = "Company Div/Dep/Loc";
        public const string strDETAILED_HOLIDAY_CREDITS = "Detailed Holiday Credits";
        /// <summary>
        /// EOY reports are scattered: validation here, then status, the employer copy, declaration
        /// and declaration status further down.
        /// </summary>
        public const string strEOY_VALIDATION = "EOY Validation";
        public const string strEMPLOYEE_ADDRESS_LIST = "Employee Address List";
        /// <summary>
        /// The bare "P60" is contained in the electronic, pressure seal and hand seal P60 texts and
        /// in "P14/P60s", so only an exact comparison isolates it.
        /// </summary>
        public const string strP60 = "P60";
        public const string strSAGE_STYLE_SECURITY_DOT_MATRIX_SE33 = "Sage Style Security Dot Matrix SE33";
        public const string strSAGE_STYLE_ADDRESS_DOT_MATRIX_SE37 = "Sage Style Address Dot Matrix SE37";
        public const string strDEPARTMENT_COST_REPORT = "Department Cost Report";
        public const string strP45_TAX_NI_YEAR_TO_DATE = "P45 Tax NI Year to Date";
        public const string strEMPLOYEE_DETAILS_LIST = "Employee Details List";
        public const string strHOLIDAY_CREDIT_SUMMARY = "Holiday Credit Summary";
        public const string strTAX_CREDIT_DETAILS = "Tax Credit Details";
        public const string strNEW_EMPLOYEES = "New Employees";
        public const string strPAY_HISTORY = "Pay History";
        public const string strTAX_YTD = "Tax YTD";
        /// <summary>
        /// This text contains a comma, so when written into a comma-separated file it needs quoting
        /// to stay in one field.
        /// </summary>
        public const string strFUNDING_DEDUCTIONS_AND_PAYMENTS = "Funding, Deductions and Payments";
        public const string strGL_CODE = "GL Code";
        public const string strNI_YTD = "NI YTD";
        public const string strPENSION_YTD = "Pension YTD";
        public const string strTAX_CREDITS_AND_STUDENT_LOAN_YTD = "Tax Credits and Student Loan YTD";
        public const string strPAYMENTS_LIST = "Payments List";
        /// <summary>
        /// "Company List" is a suffix of strGLOBAL_COMPANY_LIST further down; the two name
        /// different reports.
        /// </summary>
        public const string strCOMPANY_LIST = "Company List";
        public const string strMASTER_MAILER = "Master Mailer";
        public const string strIR_BACS = "IR BACS";
        /// <summary>
        /// Form-based status and detail reports put the form code first, as in the P35, P38A, P45
        /// part, P46 and WNU entries, so callers can group them by the leading word.
        /// </summary>
        public const string strP35_DETAILS = "P35 Details";
        public const string strEOY_STATUS = "EOY Status";
        public const string strP38A_DETAILS = "P38A Details";
        public const string strP38A_STATUS = "P38A Status";
        public const string strEMPLOYEE_EMAIL = "Employee Email";
        public const string strMULTI_PERIOD_PAYSLIP = "Multi Period Payslip";
        public const string strP45_PART_1_STATUS_REPORT = "P45 Part 1 Status Report";
        public const string strP45_PART_3_STATUS_REPORT = "P45 Part 3 Status Report";
        public const string strP46_STATUS_REPORT = "P46 Status Report";
        public const string strUSER_DEFINED_LABELS = "User Defined Labels";
        public const string strWNU_STATUS_REPORT = "WNU Status Report";
        public const string strCUSTOM_MONTHLY_PAYSLIP = "Custom Monthly Payslip";
        public const string strAUDIT_COMPANY_IMPORT = "Audit Company Import";
        public const string strP60_PRESSURE_SEAL = "P60 Pressure Seal";
        public const string strSELF_SEAL_PAYSLIP_MAILER_QC21 = "Self Seal Payslip Mailer QC21";
        public const string strP38A_DECLARATION = "P38A Declaration";
        public const string strFBI_RESPONSE_MESSAGES = "FBI Response Messages";
        /// <summary>
        /// CIS reports follow: the monthly return and its status report, verification status,
        /// declarations and deduction statements, with subcontractor details and job costing among
        /// them.
        /// </summary>
        public const string strCIS_MONTHLY_RETURN = "CIS Monthly Return";
        public const string strSUBCONTRACTOR_DETAILS = "Subcontractor Details";
        public const string strCIS_MONTHLY_RETURN_STATUS_REPORT = "CIS Monthly Return Status Report";
        public const string strCIS_VERIFICATION_STATUS_REPORT = "CIS Verification Status Report";
        public const string strJOB_COSTING = "Job Costing";
        public const string strCIS_DECLARATIONS = "CIS Declarations";
        public const string strCIS_DEDUCTION_STATEMENTS = "CIS Deduction Statements";
        public const string strPRESSURE_SEAL_12X377SZ = "Pressure Seal 12X377SZ";
        public const string strPAYSLIP_CHEQUE = "Payslip Cheque";
        /// <summary>
        /// "Retention" begins both the summary and the detail texts that follow it.
        /// </summary>
        public const string strRETENTION = "Retention";
        public const string strRETENTION_SUMMARY = "Retention Summary";
        public const string strRETENTION_DETAIL = "Retention Detail";
        public const string strUMBRELLA_PAYSLIP = "Umbrella Payslip";
        /// <summary>
        /// Exception reports use the form "X Exception"; strNI_NUMBER_EXCEPTION further down
        /// follows the same form.
        /// </summary>
        public const string strTAX_CODE_EXCEPTION = "Tax Code Exception";
        public const string strSALARY_EXCEPTION = "Salary Exception";
        public const string strNI_CODE_EXCEPTION = "NI Code Exception";
        public const string strPAY_EXCEPTION = "Pay Exception";
        public const string strP46 = "P46";
        public const string strGLOBAL_COMPANY_LIST = "Global Company List";
        public const string strNEW_EMPLOYEES_RECORD_CARD = "New Employees Record Card";
        public const string strLEAVER_EMPLOYEES_RECORD_CARD = "Leaver Employees Record Card";
        /// <summary>
        /// Every message receipt report starts with "Message Receipt ", so that prefix alone picks
        /// out the group of seven.
        /// </summary>
        public const string strMESSAGE_RECEIPT_UNMATCHED_COMPANY = "Message Receipt Unmatched Company";
        public const string strMESSAGE_RECEIPT_ANOMALY_BY_COMPANY = "Message Receipt Anomaly by Company";
        public const string strMESSAGE_RECEIPT_P6 = "Message Receipt P6";
        public const string strMESSAGE_RECEIPT_P9 = "Message Receipt P9";
        public const string strMESSAGE_RECEIPT_STUDENT_LOAN_1 = "Message Receipt Student Loan 1";
        public const string strMESSAGE_RECEIPT_STUDENT_LOAN_2 = "Message Receipt Student Loan 2";
        public const string strMESSAGE_RECEIPT_NOTIFICATIONS = "Message Receipt Notifications";
        public const string strCYPHER_SEAL_PAYSLIP = "Cypher Seal Payslip";
        public const string strPAYSLIPS_NOT_EMAILED = "Payslips Not Emailed";
        public const string strP60_HAND_SEAL_PS60 = "P60 Hand Seal PS60";
        public const string strP60_PRESSURE_SEAL_PS66 = "P60 Pressure Seal PS66";
        public const string strP45_PLAIN_PAPER = "P45 Plain Paper";
        /// <summary>
        /// The Ex-Pat texts carry a hyphen that the field names leave out.
        /// </summary>
        public const string strP46_EXPAT = "P46 Ex-Pat";
        public const string strP46_EXPAT_STATUS = "P46 Ex-Pat Status";
        public const string strNI_NUMBER_EXCEPTION = "NI Number Exception";
        public const string strPAYSLIP_FANFOLD_10_X_6 = "Payslip Fanfold 10 x 6";
        public const string strSTART_DOCUMENT_NOT_RECEIVED = "Start Document not Received";
        public const string strP46_PENSION_STATUS = "P46 Pension Status";
        public const string strBULK_EMPLOYEE_ADDITION_DEDUCTION_AUDIT = "Bulk Employee Addition Deduction Audit";
        public const string strPAYSLIP_CL_95 = "Payslip CL 95";
        public const string strEMPLOYER_LIABILITY = "Employer Liability";
        public const string strMACHINE_SEAL_PAYSLIP_MAILER_QC99 = "Machine Seal Payslip Mailer QC99";
        public const string strELECTRONIC_P60 = "Electronic P60";
        public const string strPDV_CHANGES = "PDV Changes";
        public const string strEMPLOYER_COPY_OF_EOY_DETAILS_FILED_ONLINE = "Employer copy of EOY details filed online";
        public const string strCMEC_DEO_REPORT = "CMEC DEO Report"; 
        public const string strLEAVERS_EMPLOYEE_RECORD_CARD_LIST = "Leavers Employee Record Card List";
        /// <summary>
        /// HMRC and RTI texts follow: payments to HMRC, the data check and the FPS and EPS status
        /// reports, with submission and log reports after them.
        /// </summary>
        public const string strPAYMENTS_TO_HMRC = "Payments to HMRC";
        public const string strRTI_DATA_CHECK = "RTI Data Check";
        public const string strRTI_FPS_STATUS_REPORT = "RTI FPS Status Report";
        public const string strRTI_EPS_STATUS_REPORT = "RTI EPS Status Report";
        public const string strSAGE_SELF_SEAL_MAILER = "Sage Self Seal Mailer";
        public const string strUMBRELLA_2 = "Umbrella 2";
        public const string strQUARTERLY_TAX_REPORT = "Quarterly tax Report";
        public const string strRTI_LOG_REPORT = "RTI Log Report";
        public const string strSAGE_JOURNAL_EXPORT = "Sage Journal Export";
        public const string strAUTO_ENROLEMENT_HISTORY = "Auto Enrolement History";
        public const string strHMRC_PAYMENTS_EXPORT = "HMRC Payments Export";
        public const string strRTI_FPS_SUBMISSIONS = "RTI FPS Submissions";
        public const string strRTI_EPS_SUBMISSIONS = "RTI EPS Submissions";
        public const string strRTI_EPS_PAYROLL_STATUS = "RTI EPS Payroll Status";
        public const string strNVR_STATUS = "NVR Status";
        public const string strBOXED_SAGE_SELF_SEAL_PAYSLIP = "Boxed Sage Self Seal Payslip";
        /// <summary>
        /// Auto enrolment texts: letter 1 has postponement and no-postponement versions, letter 2
        /// has a 16th-birthday and a no-postponement version, and letters 3 and 4 have one text
        /// each, alongside a general notice, histories and a cost analysis.
        /// </summary>
        public const string strAUTO_ENROLMENT_GENERAL_NOTICE_A = "Auto Enrolment General Notice A";
        public const string strAUTO_ENROLMENT_LETTER_1_POSTPONEMENT = "Auto Enrolment Letter 1 Postponement";
        public const string strAUTO_ENROLMENT_LETTER_2_16TH_BIRTHDAY = "Auto Enrolment Letter 2 16th Birthday";
        public const string strMERIT_PAYSLIP = "Merit Payslip";
        public const string strAUTO_ENROLMENT_LETTER_1_NO_POSTPONEMENT = "Auto Enrolment Letter 1 No Postponement";
        public const string strAUTO_ENROLMENT_ACTIVITY_HISTORY = "Auto Enrolment Activity History";
        public const string strEOY_DECLARATION = "EOY Declaration";
        public const string strAUTO_ENROLMENT_LETTER_2_NO_POSTPONEMENT = "Auto Enrolment Letter 2 No Postponement";
        public const string strAUTO_ENROLMENT_LETTER_3_NO_POSTPONEMENT = "Auto Enrolment Letter 3 No Postponement";
        public const string strAUTO_ENROLMENT_LETTER_4 = "Auto Enrolment Letter 4";
        public const string strAUTO_ENROLMENT_COST_ANALYSIS = "Auto Enrolment Cost Analysis";
        public const string strEOY_DECLARATION_STATUS = "EOY Declaration Status";
        public const string strEMPLOYEE_PAY_ADVICE = "Employee Pay Advice";
        public const string strRTI_FPS_SUBMISSION_DETAIL = "RTI FPS Submission Detail";
        public const string strSMP_FORECAST = "SMP Forecast";
        public const string strEYU_REPORT = "EYU Report";
        public const string strIRREGULAR_PAYMENT_REPORT = "Irregular Payment Report";
        public const string strENROLMENT_STAGING_LIST = "Enrolment Staging List";
        public const string strENROLMENT_EMPLOYEE_ASSESSMENT = "Enrolment Employee Assessment";
        /// <summary>
        /// Same text as InvoiceType.strInvoice, so comparing values alone cannot tell which class a
        /// string came from.
        /// </summary>
        public const string strINVOICE = "Invoice";
        public const string strHMRC_P32_REPORT = "HMRC P32 Report";
        /// <summary>
        /// A new report name needs only another const here; nothing in this class counts or lists
        /// the fields.
        /// </summary>
        public const string strPAY_SPREADSHEET = "Pay Spreadsheet";
    }
}
