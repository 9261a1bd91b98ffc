' Collects the fixed values the import shares: the tax-year identity and per-year DLL PIN strings,
' "not defined" sentinels for each data type, display strings meant to match lookup-table and
' report-title entries, numeric report identifiers for payslip layouts, Windows locale information
' codes, per-record field counts, and the source payslip-format codes with the report numbers they
' map to. There are no methods and no mutable state; every member is a compile-time Const. A few
' constants are built from others, such as the pension "none" and BACS "no file" entries taking
' gstr_NONE_EXPLICIT, so editing that one changes them too, while look-alike literals elsewhere
' must be edited by hand.
Option Strict Off
Option Explicit On
''' <summary>
''' As a Module, every member is implicitly Shared, and the Public ones can be used by bare name
''' across the project. Const values are substituted into the using code at compile time, so an edit
''' takes effect only after everything that uses it is rebuilt. Each constant here has an explicit
''' As type, so the Option Strict Off setting above does not change how these values are typed.
''' </summary>
Module modConstants
	'------------------------------------------------------------------------
	' PROJECT NAME
	'------------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "modConstants"

	Public Const gstr_PROJECT_NAME As String = "Company Import"
	Public Const gstr_DLL_PAYE As String = "PAYE1718.DLL" 
	''' <summary>
	''' The current tax year and the source application's tax year are separate constants holding
	''' the same number. Moving the import to a new year means changing both, along with
	''' gstr_END_OF_TAX_YEAR, gstr_START_OF_TAX_YEAR and gcPayrollTaxYear further down, whose Year
	''' is meant to agree with them.
	''' </summary>
	Public Const glng_CURRENT_TAX_YEAR As Integer = 2017  
	Public Const glng_SOURCE_APP_TAX_YEAR As Integer = 2017   
	''' <summary>
	''' The end date is written year-month-day, while the start date on the next line is
	''' day/month/year and matches gstr_DATE_FORMAT. Parsing either string with the other's pattern
	''' fails, so each needs its own parse pattern.
	''' </summary>
	Public Const gstr_END_OF_TAX_YEAR As String = "2018-04-05"   
	Public Const gstr_START_OF_TAX_YEAR As String = "06/04/2017"    
	''' <summary>
	''' One opaque PIN literal per tax-year DLL, kept exactly as written. gstr_PIN holds the same
	''' text as the latest year's entry but is a separate literal, so a year change must update both
	''' or they drift apart.
	''' </summary>
	Public Const gstr_PIN_2013_TO_2014_DLL As String = "100000LP4004XX01"
	Public Const gstr_PIN_2014_TO_2015_DLL As String = "100000FP5004PX01"
	Public Const gstr_PIN_2015_TO_2016_DLL As String = "100000AP6004PX01"
	Public Const gstr_PIN_2016_TO_2017_DLL As String = "100000BP7004PX01"
	Public Const gstr_PIN_2017_TO_2018_DLL As String = "100000PX8003HX01"
	Public Const gstr_PIN As String = "100000PX8003HX01"     
	''' <summary>
	''' This number and gstr_APP_NAME describe the same source type, and nothing here ties them
	''' together, so changing one requires changing the other by hand.
	''' </summary>
	Public Const mlng_SOURCE_APP_TYPE As Integer = 6
	Public Const gstr_APP_NAME As String = "CSV Files" 

	' Note: (6) = CSV Files

	' ---------------------------------------------------------------
	Public Const gstr_TARGET_APP_NAME As String = "QTAC"
	' ---------------------------------------------------------------

    Public Const glng_NOT_DEFINED As Integer = - 1
    Public Const gstr_NOT_DEFINED As String = ""
    ''' <summary>
    ''' The Double and Boolean sentinels equal the default values of their types, so a variable that
    ''' was never assigned already compares equal to them. Unlike glng_NOT_DEFINED, whose -1 differs
    ''' from the Integer default of 0, they cannot tell "unset" apart from a real zero or False.
    ''' </summary>
    Public Const gdbl_NOT_DEFINED As Double = 0
    Public Const gbln_NOT_DEFINED As Boolean = False
    ''' <summary>
    ''' The two date sentinels sit on opposite sides of the tax-year dates above. gdtm_NOT_DEFINED
    ''' is earlier and gdtm_AEO_NOT_DEFINED is later, so against a tax-year date one compares as
    ''' earlier and the other as later. Test each value against its own matching sentinel.
    ''' </summary>
    Public Const gdtm_NOT_DEFINED As Date = #1/1/1800#
    Public Const gdtm_AEO_NOT_DEFINED As Date = #1/1/2100#

    'Holds the date format used by milestone.
    Public Const gstr_DATE_FORMAT As String = "dd/MM/yyyy"

    ''' <summary>
    ''' Display text for an explicit "none" choice. The pension-scheme and BACS-format "none"
    ''' entries below are defined from it. gstr_LOG_MSG_NONE repeats the same text as its own
    ''' literal and will not follow an edit here.
    ''' </summary>
    Public Const gstr_NONE_EXPLICIT As String = "(None)"
    Public Const gstr_NONE_ZLS As String = ""

    'Audit Trail User Name
    Public Const gstr_AUDIT_USER_NAME As String = "DataMigration"

    ''' <summary>
    ''' A drive root written as a plain literal. VB strings have no escape sequences, so the single
    ''' backslash is stored as it stands.
    ''' </summary>
    Public Const gstr_DEFAULT_PATH As String = "C:\"




    '------------------------------------------------------------------------
    ' LOG - MESSAGE CONSTANTS
    '------------------------------------------------------------------------
    Public Const gstr_LOG_MSG_FAIL As String = "*** Failed ***"
    ''' <summary>
    ''' Fixed texts for log lines. Anything that searches a log for them has to match these strings
    ''' exactly, including the asterisks and spaces around the failure marker.
    ''' </summary>
    Public Const gstr_LOG_MSG_OK As String = "OK"
    Public Const gstr_LOG_MSG_NONE As String = "(None)"
    ''' <summary>
    ''' A bracket pair for wrapping a value in a log message. Placed around a name, they give [name]
    ''' with no spaces added, unlike the unique-suffix pair below, which carries its own leading
    ''' space.
    ''' </summary>
    Public Const gstr_LOG_MSG_LEFT As String = "["
    Public Const gstr_LOG_MSG_RIGHT As String = "]"
    ''' <summary>
    ''' Parts of a uniqueness suffix with a number formatted by gstr_UNIQUE_SUFFIX_FORMAT between
    ''' them. Joined in declared order, 3 gives " {03}" and 12 gives " {12}". The "00" pattern pads
    ''' to at least two digits but never truncates, so 123 gives " {123}". The leading space keeps
    ''' the suffix apart from the text it follows.
    ''' </summary>
    Public Const gstr_UNIQUE_SUFFIX_LEFT As String = " {"
    Public Const gstr_UNIQUE_SUFFIX_RIGHT As String = "}"
    Public Const gstr_UNIQUE_SUFFIX_FORMAT As String = "00"

    '------------------------------------------------------------------------
    'QPayFlow2001/2
    '------------------------------------------------------------------------
    Public Const glng_PAYMENTS_PER_CACHE_FLUSH As Integer = 10
    ''' <summary>
    ''' Pipe-separated lists of four-digit codes; splitting on "|" gives three items for each
    ''' three-code list and six for each six-code list. Membership tests should compare whole items
    ''' after splitting, since a plain substring search for a shorter fragment can match inside a
    ''' longer code.
    ''' </summary>
    Public Const gstr_TORTETEC2001_PIN_CALNEVO As String = "3251|3501|3601"
    Public Const gstr_TORTETEC2002_PIN_CALNEVO As String = "4251|4501|4601"
    Public Const gstr_TORTETEC2002_PIN_BELDENEX As String = "4012|4052|4102|4252|4502|4602"
    Public Const gstr_TORTETEC2003_PIN_CALNEVO As String = "5251|5501|5601"
    Public Const gstr_TORTETEC2003_PIN_BELDENEX As String = "5012|5052|5102|5252|5502|5602"

    'Pay Status: CONSTANTS that replicate TORTETEC System
    Public Const glng_TORTETEC2001_PAY_STATUS_INITIAL As Integer = 0
    Public Const glng_TORTETEC2001_PAY_STATUS_PRECALC As Integer = 1
    Public Const glng_TORTETEC2001_PAY_STATUS_POSTCALC As Integer = 2
    Public Const glng_TORTETEC2001_PAY_STATUS_CLOSED As Integer = 3

    'Pay Status: CONSTANTS that apply to QTAC System
    Public Const glng_PAY_STATUS_NOT_PAID As Integer = 0
    ''' <summary>
    ''' QTAC defines only two of the four TORTETEC statuses. Closed is 3 in both systems, and Not Paid
    ''' shares the value 0 with glng_TORTETEC2001_PAY_STATUS_INITIAL. Pre- and post-calculation (1 and
    ''' 2) have no QTAC equivalent here.
    ''' </summary>
    Public Const glng_PAY_STATUS_CLOSED As Integer = 3

    'Pay Status: STRINGS that replicate TORTETEC System
    Public Const gstr_PAY_STATUS_INITIAL As String = "Not yet processed"
    Public Const gstr_PAY_STATUS_PRECALC As String = "Pre-calculation"
    Public Const gstr_PAY_STATUS_POSTCALC As String = "Post-calculation"

    'Pay Status: CONSTANTS that apply to QTAC System
    Public Const gstr_PAY_STATUS_CLOSED As String = "Closed"
    Public Const gstr_PAY_STATUS_UNKNOWN As String = "Unknown"

    'QPayFlow2001/2
    '------------------------------------------------------------------------
    Public Const gstr_TORTETEC2001_USERNAME_DEFAULT As String = "User No "    'NOTE: See logic for "Supervisor"
    Public Const gstr_TORTETEC2001_PASSWORD_DEFAULT As String = "SSSSSSSS"
    Public Const gstr_TORTETEC2001_USERNAME_SUPERVISOR As String = "SVR"
    Public Const gstr_TORTETEC2001_PASSWORD_SUPERVISOR As String = "SVR"

    '------------------------------------------------------------------------'------------------------------------------------------------------------
    '' QTAC LOOK UP TABLE CONSTANTS (Milestone version)
    '------------------------------------------------------------------------'------------------------------------------------------------------------

    Public Const gstr_LU_PAYROLL_STATUS_ACTIVE As String = "Active"
    Public Const gstr_LU_PAYROLL_STATUS_LEAVER As String = "Leaver"
    Public Const gstr_LU_PAYROLL_STATUS_HOLD As String = "On-hold"
    Public Const gstr_LU_PAYROLL_STATUS_TRADE_DISPUTE As String = "Trade Dispute"
    Public Const gstr_LU_PAYROLL_STATUS_DECEASED As String = "Deceased"
    Public Const gstr_LU_PAYROLL_STATUS_DUE_TO_LEAVE As String = "Due to Leave"

    ''' <summary>
    ''' Ten payment-method texts. "Pay Flow" is two words here although the identifier treats it as
    ''' one, so text built from the identifier would not match the stored value.
    ''' </summary>
    Public Const gstr_LU_PAYMENT_METHOD_CASH As String = "Cash"
    Public Const gstr_LU_PAYMENT_METHOD_CHEQUE As String = "Cheque"
    Public Const gstr_LU_PAYMENT_METHOD_GIRO As String = "Giro"
    Public Const gstr_LU_PAYMENT_METHOD_BOBS As String = "BOBS"
    Public Const gstr_LU_PAYMENT_METHOD_AUTOPAY As String = "Autopay"
    Public Const gstr_LU_PAYMENT_METHOD_BACS As String = "BACS"
    Public Const gstr_LU_PAYMENT_METHOD_FAXPAY As String = "Faxpay"
    Public Const gstr_LU_PAYMENT_METHOD_TELEPAY As String = "Telepay"
    Public Const gstr_LU_PAYMENT_METHOD_PAYFLOW As String = "Pay Flow"
    Public Const gstr_LU_PAYMENT_METHOD_NA As String = "N/A"

    ''' <summary>
    ''' Seven frequency texts. Two of them begin with a digit and a hyphen, so a text sort puts
    ''' "2-weekly" and "4-weekly" ahead of the alphabetic names.
    ''' </summary>
    Public Const gstr_LU_PAY_FREQUENCY_MONTHLY As String = "Monthly"
    Public Const gstr_LU_PAY_FREQUENCY_WEEKLY As String = "Weekly"
    Public Const gstr_LU_PAY_FREQUENCY_2_WEEKLY As String = "2-weekly"
    Public Const gstr_LU_PAY_FREQUENCY_4_WEEKLY As String = "4-weekly"
    Public Const gstr_LU_PAY_FREQUENCY_QUARTERLY As String = "Quarterly"
    Public Const gstr_LU_PAY_FREQUENCY_HALF_YEARLY As String = "Half-Yearly"
    Public Const gstr_LU_PAY_FREQUENCY_ANNUAL As String = "Annual"

    Public Const gstr_LU_PENSION_SCHEME_TYPE_NONE As String = gstr_NONE_EXPLICIT
    Public Const gstr_LU_PENSION_SCHEME_TYPE_A As String = "A - (COSR) C/out Salary Related"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_B As String = "B - (CISR) NOT C/out Salary Related"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_C As String = "C - (COMP) NI Rebate value only"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_D As String = "D - (COMP) NI Rebate + add'l contributions"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_E As String = "E - (COMP) NI Rebate OR add'l contributions"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_F As String = "F - (AVC) Additional Voluntary Contributions"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_G As String = "G - (FSAVC) Free Standing AVC"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_H As String = "H - (PPP) Personal Pension Plan"
    Public Const gstr_LU_PENSION_SCHEME_TYPE_I As String = "I - (SHP) Stake Holder Pension"

    ''' <summary>
    ''' The no-file entry reuses gstr_NONE_EXPLICIT, the same text as the pension "none" entry, so
    ''' the two compare equal as strings.
    ''' </summary>
    Public Const gstr_LU_BACS_FILE_FORMAT_NOFILE As String = gstr_NONE_EXPLICIT
    Public Const gstr_LU_BACS_FILE_FORMAT_STANDARD As String = "Standard Format"
    Public Const gstr_LU_BACS_FILE_FORMAT_BARCLAYS As String = "Barclays Business Master Format"
    Public Const gstr_LU_BACS_FILE_FORMAT_WEBBACS As String = "Web BACS"
    Public Const gstr_LU_BACS_FILE_FORMAT_BACSGENIE As String = "BACS Genie"
    Public Const gstr_LU_BACS_FILE_FORMAT_HSBC As String = "HSBC"
    Public Const gstr_LU_BACS_FILE_FORMAT_HOBS As String = "HOBS"
    Public Const gstr_LU_BACS_FILE_FORMAT_HEXAGON As String = "Hexagon"
    Public Const gstr_LU_BACS_FILE_FORMAT_PT2000 As String = "PT2000"

    '------------------------------------------------------------------------'------------------------------------------------------------------------
    '' REPORTS CONSTANTS (Milestone version) ' Saved in File: QTSREP.DAT
    ''------------------------------------------------------------------------'------------------------------------------------------------------------

    Public Const gstr_R01_COMPANY_DETAILS As String = "Company Details"
    Public Const gstr_R02_DIVISIONS_LIST As String = "Division List"
    Public Const gstr_R03_LOCATIONS_LIST As String = "Locations List"
    Public Const gstr_R04_DEPARTMENTS_LIST As String = "Departments List"
    ''' <summary>
    ''' Ends in two spaces, so an exact comparison with gstr_REPORT_NAME_5, which has none, fails
    ''' unless both sides are trimmed.
    ''' </summary>
    Public Const gstr_R05_PAYMENTS_AND_DEDUCTIONS_LIST As String = "Payments and Deductions List  "
    Public Const gstr_R06_NEW_EMPLOYEE_FORM As String = "New Employee Form"
    Public Const gstr_R07_EMPLOYEE_RECORD_CARD As String = "Employee Record Card"
    Public Const gstr_R08_EMPLOYEE_STATUS As String = "Employee Status"
    Public Const gstr_R10_P11_NI_DEDUCTION_SHEET As String = "P11 NI Deduction Sheet"
    Public Const gstr_R11_P11_TAX_DEDUCTION_SHEET As String = "P11 Tax Deduction Sheet"
    Public Const gstr_R12_P11_SUMMARY_SHEET As String = "P11 Summary Sheet"
    Public Const gstr_R13_CALCULATION_AUDIT_REPORT As String = "Calculation Audit Report"
    Public Const gstr_R14_TAX_CREDITS_REPORT As String = "Tax Credits Report"
    Public Const gstr_R15_PAYSLIPS As String = "Payslips"
    Public Const gstr_R16_PAYROLL_LABELS As String = "Payroll Labels"
    Public Const gstr_R17_CASH_RECEIPT_LIST As String = "Cash Receipt List"
    Public Const gstr_R18_IR_REMITTANCE_REPORT As String = "IR Remittance Report"
    Public Const gstr_R20_CHEQUE_LIST As String = "Cheque List"
    Public Const gstr_R21_BANK_GIROS As String = "Bank Giros"
    Public Const gstr_R22_BANK_GIRO_LIST As String = "Bank Giro List"
    Public Const gstr_R23_AUTOPAY_SUBMISSION As String = "Autopay Submission"
    Public Const gstr_R24_BACS_FILE_LISTING As String = "Bacs File Listing"
    Public Const gstr_R25_BOBS_LIST As String = "Bobs List"
    Public Const gstr_R26_COIN_ANALYSIS As String = "Coin Analysis"
    Public Const gstr_R27_PAYROLL_SUMMARY As String = "Payroll Summary"
    Public Const gstr_R28_PAYMENTS_AND_DEDUCTIONS_ANALYSIS As String = "Payments and Deductions Analysis"
    Public Const gstr_R29_COMPANY_TOTALS As String = "Company Totals"
    Public Const gstr_R31_P14_P60S As String = "P14 P60s"
    Public Const gstr_R32_P35_SUMMARY As String = "P35 Summary"
    Public Const gstr_R33_P45 As String = "P45"
    Public Const gstr_R34_PAYROLL_STATUS As String = "Payroll Status"
    Public Const gstr_R35_SECURITY_PAYSLIPS As String = "Security Payslips"
    Public Const gstr_R36_FAXPAY_LIST As String = "Faxpay List"
    Public Const gstr_R37_TELEPAY_LIST As String = "Telepay List" 'Version 1.1
    Public Const gstr_R38_ADDRESS_PAYSLIPS As String = "Address Payslips" 'Version 1.1
    Public Const gstr_R39_PRESSURE_SEAL_PAYSLIPS As String = "Pressure Seal Payslips"
    Public Const gstr_R40_PENSIONS_SCHEME_TYPES As String = "Pensions Scheme Type" ' Version 1.1
    Public Const gstr_R41_P45_CALCULATION_AUDIT_REPORT As String = "P45 Calculation Audit Report"
    Public Const gstr_R42_CALCULATION_AUDIT_REPORT_2001 As String = "Calculation Audit Report 2001"
    Public Const gstr_R43_RATES As String = "Rates"
    Public Const gstr_R44_PAY_RATES As String = "Pay Rates"
    Public Const gstr_R45_PAYFLOW As String = "Payflow"
    Public Const gstr_R46_DETAILED_DEC_BALANCE As String = "Detailed Dec Balance"
    Public Const gstr_R47_DEC_BALANCE_SUMMARY As String = "Dec Balance Summary"
    Public Const gstr_R48_USER_PRIVILEGES As String = "User Privileges"
    Public Const gstr_R49_PAYMENT_SUMMARY As String = "Payment Summary"
    Public Const gstr_R50_ANOMALIES As String = "Anomalies"
    Public Const gstr_R51_HOLIDAY As String = "Holiday"
    Public Const gstr_R52_TEMP_BULK_PAYMENT As String = "Bulk Pay Amendment Audit Report"
    Public Const gstr_R53_TEMP_HOLIDAY_MAINTENANCE As String = "Holiday Maintenance Audit Report"
    Public Const gstr_R54_PAYSLIPS_CYNETEC As String = "Payslip" ' Version 1.1
    Public Const gstr_R55_TEMP_TAX_CODE_UPLIFT As String = "Tax Code Uplift Audit Report" ' Version 1.1
    Public Const gstr_R57_DETAILED_AEO As String = "Detailed AEO"
    Public Const gstr_R58_AEO_SUMMARY As String = "AEO Summary"
    Public Const gstr_R59_AUDIT As String = "Audit Trail"
    Public Const gstr_R60_IMPORT_ANOMALY As String = "Import Anomaly" ' Version 1.1
    Public Const gstr_R61_BATCH As String = "Batch Summary" ' Version 1.1
    ''' <summary>
    ''' This title and the next have two spaces after "Pension", so a single-spaced title will not
    ''' match them exactly.
    ''' </summary>
    Public Const gstr_R62_PENSION_DETAILS As String = "Pension  Details" ' Version 1.1
    Public Const gstr_R63_PENSION_SUMMARY As String = "Pension  Summary" ' Version 1.1
    ''' <summary>
    ''' Holds the payslip-summary title despite the PENSION in its name. R65 on the next line
    ''' differs from it only by a trailing space, so trimming both makes them equal, and a lookup
    ''' keyed on trimmed titles would merge the two.
    ''' </summary>
    Public Const gstr_R64_PENSION_SUMMARY As String = "Payslip Summary" ' Version 1.1
    Public Const gstr_R65_PAYSLIP_SUMMARY_DIV_DEPT_LOC As String = "Payslip Summary " ' Version 1.1
    Public Const gstr_R66_GL_EXPORT As String = "GL Export" ' Version 1.1
    Public Const gstr_R67_AUTOMATED_PAYMENT_LIST As String = "Automated Payment List" ' Version 1.1
    Public Const gstr_R68_AUTOPAY_LIST As String = "AutoPay List" ' Version 1.1
    Public Const gstr_R69_EMPLOYEE_LIST As String = "Employee List" ' Version 1.1
    Public Const gstr_R70_BACS_AUTH As String = "BACS Authorisation" ' Version 1.1

    '------------------------------------------------------------------------'------------------------------------------------------------------------
    '' REPORT_NAME CONSTANTS (QTAC sub-system)
    ''------------------------------------------------------------------------'------------------------------------------------------------------------

    Public Const gstr_REPORT_NAME_1 As String = "Company Details"
    Public Const gstr_REPORT_NAME_2 As String = "Divisions List"
    Public Const gstr_REPORT_NAME_3 As String = "Locations List"
    Public Const gstr_REPORT_NAME_4 As String = "Departments List"
    Public Const gstr_REPORT_NAME_5 As String = "Payments and Deductions List"
    Public Const gstr_REPORT_NAME_6 As String = "New Employee Form"
    Public Const gstr_REPORT_NAME_7 As String = "Employee Record Card"
    Public Const gstr_REPORT_NAME_8 As String = "Employee List"
    Public Const gstr_REPORT_NAME_9 As String = ""
    Public Const gstr_REPORT_NAME_10 As String = "P11 (NI) Deduction Sheet"
    Public Const gstr_REPORT_NAME_11 As String = "P11 (Tax) Deduction Sheet"
    Public Const gstr_REPORT_NAME_12 As String = "P11 Summary Sheet"
    Public Const gstr_REPORT_NAME_13 As String = "Calculation Audit Report"
    Public Const gstr_REPORT_NAME_14 As String = "Tax Credits Report"
    Public Const gstr_REPORT_NAME_15 As String = "Payslips"
    Public Const gstr_REPORT_NAME_16 As String = "Payroll Labels"
    Public Const gstr_REPORT_NAME_17 As String = "Cash Receipt List"
    Public Const gstr_REPORT_NAME_18 As String = "IR Remittance Report"
    Public Const gstr_REPORT_NAME_19 As String = ""
    Public Const gstr_REPORT_NAME_20 As String = "Cheque List"
    Public Const gstr_REPORT_NAME_21 As String = "Bank Giros"
    Public Const gstr_REPORT_NAME_22 As String = "Bank Giro List"
    Public Const gstr_REPORT_NAME_23 As String = "Autopay List"
    Public Const gstr_REPORT_NAME_24 As String = "BACS File Listing"
    Public Const gstr_REPORT_NAME_25 As String = "BOBS List"
    Public Const gstr_REPORT_NAME_26 As String = "Coin Analysis"
    Public Const gstr_REPORT_NAME_27 As String = "Payroll Summary"
    Public Const gstr_REPORT_NAME_28 As String = "Payments & Deductions Analysis"
    Public Const gstr_REPORT_NAME_29 As String = "Company Totals"
    Public Const gstr_REPORT_NAME_30 As String = "Pensions Analysis"
    Public Const gstr_REPORT_NAME_31 As String = "P14/P60s"
    Public Const gstr_REPORT_NAME_32 As String = "P35 Summary"
    Public Const gstr_REPORT_NAME_33 As String = "P45"
    Public Const gstr_REPORT_NAME_34 As String = "Payroll Status"
    Public Const gstr_REPORT_NAME_35 As String = "Security Payslips"
    Public Const gstr_REPORT_NAME_36 As String = "Faxpay List"
    Public Const gstr_REPORT_NAME_37 As String = "Telepay List"
    Public Const gstr_REPORT_NAME_38 As String = "Address Payslips"
    Public Const gstr_REPORT_NAME_39 As String = "Pressure Seal Payslips"
    Public Const gstr_REPORT_NAME_40 As String = "Pension Scheme Types"
    Public Const gstr_REPORT_NAME_41 As String = ""
    Public Const gstr_REPORT_NAME_42 As String = ""
    Public Const gstr_REPORT_NAME_43 As String = ""
    Public Const gstr_REPORT_NAME_44 As String = ""
    Public Const gstr_REPORT_NAME_45 As String = ""
    Public Const gstr_REPORT_NAME_46 As String = ""
    Public Const gstr_REPORT_NAME_47 As String = ""
    Public Const gstr_REPORT_NAME_48 As String = ""
    Public Const gstr_REPORT_NAME_49 As String = ""
    Public Const gstr_REPORT_NAME_50 As String = ""

    '------------------------------------------------------------------------
    ' PAYSLIP REPORT_NAME CONSTANTS
    '------------------------------------------------------------------------
    Public Const glng_R15_PAYSLIPS As Integer = 15
    Public Const glng_R35_SECURITY_PAYSLIPS As Integer = 35
    Public Const glng_R38_ADDRESS_PAYSLIPS As Integer = 38
    Public Const glng_R39_PRESSURE_SEAL_PAYSLIPS As Integer = 39
    Public Const glng_R54_PAYSLIPS_CYNETEC As Integer = 54
    Public Const glng_R83_PRESSURE_SEAL_PAYSLIP_OPHZ1 As Integer = 83
    Public Const glng_R92_SAGE_SECURITY_PAYSLIP As Integer = 92
    Public Const glng_R93_SAGE_SECURITY_ADDRESS_PAYSLIP As Integer = 93
    Public Const glng_R107_MAILER_PAYSLIP As Integer = 107
    Public Const glng_R114_MULTI_PERIOD_PAYLSIP As Integer = 114
    Public Const glng_R120_JSA_MONTHLY As Integer = 120
    Public Const glng_R123_SELF_SEAL_PAYSLIP_MAILER_QC21 As Integer = 123
    Public Const glng_R134_CERIDIAN_PAYSLIP As Integer = 134
    Public Const glng_R135_PAYSLIP_CHEQUE As Integer = 135
    Public Const glng_R139_UMBRELLA_PAYLSIP As Integer = 139
    Public Const glng_R159_CYPHER_SEAL_PAYSLIP As Integer = 159
    Public Const glng_R167_PAYSLIP_FANFOLD As Integer = 167
    Public Const glng_R171_MACHINE_SEAL As Integer = 171
    Public Const glng_R175_SSRS_SAGE_SECURITY_ADDRESS_PAYSLIP As Integer = 175
    Public Const glng_R176_SSRS_SAGE_SECURITY_PAYSLIP As Integer = 176
    Public Const glng_R177_SSRS_SECURITY_PAYSLIP As Integer = 177
    Public Const glng_R184_SSRS_SAGE_SELF_SEAL_PAYSLIP As Integer = 184
    Public Const glng_R185_SSRS_UMBRELLA_2 As Integer = 185
    Public Const glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED As Integer = 195
    Public Const glng_R207_MERIT_PAYSLIP As Integer = 207 'v1.1

    ''' <summary>
    ''' A bare file name with no folder. Where it is found depends on the directory it is combined
    ''' with, or on the current directory if used alone as a path.
    ''' </summary>
    Public Const gstr_INI_FILE_NAME As String = "payroll.ini"

    '-------------------------------------------------------------------------------
    'Locale Constants
    '-------------------------------------------------------------------------------
    'Locale type constants.
    Public Const glng_LOCALE_ILANGUAGE As Short = &H1S 'language id
    Public Const glng_LOCALE_SLANGUAGE As Short = &H2S 'localized name of language
    ''' <summary>
    ''' The English language and country names, the time format and the 13th-month abbreviation use
    ''' &amp;H1001, &amp;H1002, &amp;H1003 and &amp;H100F. Every other code here fills the unbroken
    ''' range &amp;H1 to &amp;H4F once, so a loop over that range reaches all but those four.
    ''' </summary>
    Public Const glng_LOCALE_SENGLANGUAGE As Short = &H1001S 'English name of language
    Public Const glng_LOCALE_SABBREVLANGNAME As Short = &H3S 'abbreviated language name
    Public Const glng_LOCALE_SNATIVELANGNAME As Short = &H4S 'native name of language
    Public Const glng_LOCALE_ICOUNTRY As Short = &H5S 'country code
    Public Const glng_LOCALE_SCOUNTRY As Short = &H6S 'localized name of country
    Public Const glng_LOCALE_SENGCOUNTRY As Short = &H1002S 'English name of country
    Public Const glng_LOCALE_SABBREVCTRYNAME As Short = &H7S 'abbreviated country name
    Public Const glng_LOCALE_SNATIVECTRYNAME As Short = &H8S 'native name of country
    Public Const glng_LOCALE_IDEFAULTLANGUAGE As Short = &H9S 'default language id
    Public Const glng_LOCALE_IDEFAULTCOUNTRY As Short = &HAS 'default country code
    Public Const glng_LOCALE_IDEFAULTCODEPAGE As Short = &HBS 'default oem code page
    Public Const glng_LOCALE_SLIST As Short = &HCS 'list item separator
    Public Const glng_LOCALE_IMEASURE As Short = &HDS '0 = metric, 1 = US
    Public Const glng_LOCALE_SDECIMAL As Short = &HES 'decimal separator
    Public Const glng_LOCALE_STHOUSAND As Short = &HFS 'thousand separator
    Public Const glng_LOCALE_SGROUPING As Short = &H10S 'digit grouping
    Public Const glng_LOCALE_IDIGITS As Short = &H11S 'number of fractional digits
    Public Const glng_LOCALE_ILZERO As Short = &H12S 'leading zeros for decimal
    Public Const glng_LOCALE_SNATIVEDIGITS As Short = &H13S 'native ascii 0-9
    Public Const glng_LOCALE_SCURRENCY As Short = &H14S 'local monetary symbol
    Public Const glng_LOCALE_SINTLSYMBOL As Short = &H15S '3 character ISO International monetary symbol
    Public Const glng_LOCALE_SMONDECIMALSEP As Short = &H16S 'monetary decimal separator
    Public Const glng_LOCALE_SMONTHOUSANDSEP As Short = &H17S 'monetary thousand separator
    Public Const glng_LOCALE_SMONGROUPING As Short = &H18S 'monetary grouping
    Public Const glng_LOCALE_ICURRDIGITS As Short = &H19S '# local monetary digits
    Public Const glng_LOCALE_IINTLCURRDIGITS As Short = &H1AS '# international monetary digits
    Public Const glng_LOCALE_ICURRENCY As Short = &H1BS 'positive currency mode
    Public Const glng_LOCALE_INEGCURR As Short = &H1CS 'negative currency mode
    Public Const glng_LOCALE_SDATE As Short = &H1DS 'date separator
    Public Const glng_LOCALE_STIME As Short = &H1ES 'time separator
    Public Const glng_LOCALE_SSHORTDATE As Short = &H1FS 'short date format string
    Public Const glng_LOCALE_SLONGDATE As Short = &H20S 'long date format string
    Public Const glng_LOCALE_STIMEFORMAT As Short = &H1003S 'time format string
    Public Const glng_LOCALE_IDATE As Short = &H21S 'short date format ordering
    Public Const glng_LOCALE_ILDATE As Short = &H22S 'long date format ordering
    Public Const glng_LOCALE_ITIME As Short = &H23S 'time format specifier
    Public Const glng_LOCALE_ICENTURY As Short = &H24S 'century format specifier (short date)
    Public Const glng_LOCALE_ITLZERO As Short = &H25S 'leading zeros in time field
    Public Const glng_LOCALE_IDAYLZERO As Short = &H26S 'leading zeros in day field (short date)
    Public Const glng_LOCALE_IMONLZERO As Short = &H27S 'leading zeros in month field (short date)
    Public Const glng_LOCALE_S1159 As Short = &H28S 'AM designator
    Public Const glng_LOCALE_S2359 As Short = &H29S 'PM designator
    Public Const glng_LOCALE_SDAYNAME1 As Short = &H2AS 'long name for Monday
    Public Const glng_LOCALE_SDAYNAME2 As Short = &H2BS 'long name for Tuesday
    Public Const glng_LOCALE_SDAYNAME3 As Short = &H2CS 'long name for Wednesday
    Public Const glng_LOCALE_SDAYNAME4 As Short = &H2DS 'long name for Thursday
    Public Const glng_LOCALE_SDAYNAME5 As Short = &H2ES 'long name for Friday
    Public Const glng_LOCALE_SDAYNAME6 As Short = &H2FS 'long name for Saturday
    Public Const glng_LOCALE_SDAYNAME7 As Short = &H30S 'long name for Sunday
    Public Const glng_LOCALE_SABBREVDAYNAME1 As Short = &H31S 'abbreviated name for Monday
    Public Const glng_LOCALE_SABBREVDAYNAME2 As Short = &H32S 'abbreviated name for Tuesday
    Public Const glng_LOCALE_SABBREVDAYNAME3 As Short = &H33S 'abbreviated name for Wednesday
    Public Const glng_LOCALE_SABBREVDAYNAME4 As Short = &H34S 'abbreviated name for Thursday
    Public Const glng_LOCALE_SABBREVDAYNAME5 As Short = &H35S 'abbreviated name for Friday
    Public Const glng_LOCALE_SABBREVDAYNAME6 As Short = &H36S 'abbreviated name for Saturday
    Public Const glng_LOCALE_SABBREVDAYNAME7 As Short = &H37S 'abbreviated name for Sunday
    Public Const glng_LOCALE_SMONTHNAME1 As Short = &H38S 'long name for January
    Public Const glng_LOCALE_SMONTHNAME2 As Short = &H39S 'long name for February
    Public Const glng_LOCALE_SMONTHNAME3 As Short = &H3AS 'long name for March
    Public Const glng_LOCALE_SMONTHNAME4 As Short = &H3BS 'long name for April
    Public Const glng_LOCALE_SMONTHNAME5 As Short = &H3CS 'long name for May
    Public Const glng_LOCALE_SMONTHNAME6 As Short = &H3DS 'long name for June
    Public Const glng_LOCALE_SMONTHNAME7 As Short = &H3ES 'long name for July
    Public Const glng_LOCALE_SMONTHNAME8 As Short = &H3FS 'long name for August
    Public Const glng_LOCALE_SMONTHNAME9 As Short = &H40S 'long name for September
    Public Const glng_LOCALE_SMONTHNAME10 As Short = &H41S 'long name for October
    Public Const glng_LOCALE_SMONTHNAME11 As Short = &H42S 'long name for November
    Public Const glng_LOCALE_SMONTHNAME12 As Short = &H43S 'long name for December
    Public Const glng_LOCALE_SABBREVMONTHNAME1 As Short = &H44S 'abbreviated name for January
    Public Const glng_LOCALE_SABBREVMONTHNAME2 As Short = &H45S 'abbreviated name for February
    Public Const glng_LOCALE_SABBREVMONTHNAME3 As Short = &H46S 'abbreviated name for March
    Public Const glng_LOCALE_SABBREVMONTHNAME4 As Short = &H47S 'abbreviated name for April
    Public Const glng_LOCALE_SABBREVMONTHNAME5 As Short = &H48S 'abbreviated name for May
    Public Const glng_LOCALE_SABBREVMONTHNAME6 As Short = &H49S 'abbreviated name for June
    Public Const glng_LOCALE_SABBREVMONTHNAME7 As Short = &H4AS 'abbreviated name for July
    Public Const glng_LOCALE_SABBREVMONTHNAME8 As Short = &H4BS 'abbreviated name for August
    Public Const glng_LOCALE_SABBREVMONTHNAME9 As Short = &H4CS 'abbreviated name for September
    Public Const glng_LOCALE_SABBREVMONTHNAME10 As Short = &H4DS 'abbreviated name for October
    Public Const glng_LOCALE_SABBREVMONTHNAME11 As Short = &H4ES 'abbreviated name for November
    Public Const glng_LOCALE_SABBREVMONTHNAME12 As Short = &H4FS 'abbreviated name for December
    Public Const glng_LOCALE_SABBREVMONTHNAME13 As Short = &H100FS 'abbreviated name for 13th month (if exists)
    ''' <summary>
    ''' These two are locale identifiers, not information types, and are Integer rather than Short.
    ''' They fill the locale argument of a locale query, while the Short codes above choose which
    ''' piece of information comes back.
    ''' </summary>
    Public Const glng_LOCALE_SYSTEM_DEFAULT As Integer = &H800 'system default language identifier
    Public Const glng_LOCALE_USER_DEFAULT As Integer = &H400 'user default language identifier

    ''' <summary>
    ''' Fixed field counts, one per record kind. The employee data has a main count plus separate
    ''' counts for the birth-field, NI, addition/deduction, pension and AEO sub-records, each
    ''' independent of the others, so changing one layout changes only its own constant.
    ''' </summary>
    Public Const glng_COMPANY_FIELD_COUNT As Integer = 65
    Public Const glng_ADDITIONDEDUCTION_FIELD_COUNT As Integer = 20
    Public Const glng_PENSION_FIELD_COUNT As Integer = 27

    Public Const glng_EMPLOYEE_FIELD_COUNT As Integer = 108
    Public Const glng_EMPLOYEEBF_FIELD_COUNT As Integer = 21 'Birth fields
    Public Const glng_EMPLOYEEBFNI_FIELD_COUNT As Integer = 15
    Public Const glng_EMPLOYEEADDITIONDEDUCTION_FIELD_COUNT As Integer = 105
    Public Const glng_EMPLOYEEPENSION_FIELD_COUNT As Integer = 23
    Public Const glng_EMPLOYEEAEO_FIELD_COUNT As Integer = 16

    ''' <summary>
    ''' A date in the payroll tax year; its Year is the tax year PAYEX calculates for.
    ''' </summary>
    Public Const gcPayrollTaxYear As Date = #4/6/2017#

    ''' <summary>
    ''' Company values the CSV import sets: no department, division or location level in the tree
    ''' view (a ViewBy value of 1 to 3 is a level), and the standard calculation and NI method.
    ''' </summary>
    Public Const VIEWBY_GL_SUBJECTIVE As Integer = 0
    Public Const NONACS_CALCTYPE_STANDARD As Integer = 0

    ''' <summary>
    ''' The payslip formats of the source company's PayslipType column, numbered in the order
    ''' SelectSourceCompanyRecord maps them (0, a blank column, is none of them), and the report
    ''' numbers (tblReport.lngReportNumber) they map to. The tree holds no other numbering for these
    ''' formats and reports, so each report is the standard Payslips report (R15).
    ''' </summary>
    Public Const XFER_PAYSLIP_FORMAT_CUSTOM As Integer = 1
    Public Const XFER_PAYSLIP_FORMAT_REDUCED As Integer = 2
    Public Const XFER_PAYSLIP_FORMAT_ALL As Integer = 3
    Public Const XFER_PAYSLIP_FORMAT_CUSTOMER As Integer = 4
    Public Const XFER_PAYSLIP_FORMAT_SECURITY As Integer = 5
    Public Const XFER_PAYSLIP_FORMAT_ANONYMOUS As Integer = 6
    Public Const XFER_PAYSLIP_FORMAT_ATHENSNMW As Integer = 7
    Public Const XFER_PAYSLIP_FORMAT_OTHER As Integer = 8
    Public Const XFER_PAYSLIP_FORMAT_MERIDIAN As Integer = 9
    Public Const XFER_PAYSLIP_FORMAT_DEEPSEA As Integer = 10
    Public Const XFER_PAYSLIP_FORMAT_DEEPSEA_W As Integer = 11
    Public Const XFER_PAYSLIP_FORMAT_CUSTOMER_BRAREVAN As Integer = 12
    Public Const XFER_PAYSLIP_FORMAT_MERIDIAN_EXTRA As Integer = 13
    Public Const XFER_PAYSLIP_FORMAT_MILLER As Integer = 14
    Public Const XFER_PAYSLIP_FORMAT_PELLETOR As Integer = 15
    Public Const XFER_PAYSLIP_FORMAT_CYRONIX As Integer = 16
    Public Const XFER_PAYSLIP_FORMAT_CALDABEX As Integer = 17
    Public Const XFER_PAYSLIP_FORMAT_CWM As Integer = 18
    Public Const XFER_PAYSLIP_FORMAT_LBC As Integer = 19
    Public Const XFER_PAYSLIP_FORMAT_JALNOLIX As Integer = 20
    Public Const XFER_PAYSLIP_FORMAT_FMRDO As Integer = 21
    Public Const XFER_PAYSLIP_FORMAT_INDIGO As Integer = 22
    Public Const XFER_PAYSLIP_FORMAT_NLS As Integer = 23
    ''' <summary>
    ''' Format codes run from 1 to 24 with no gaps. A column value outside that range, including 0
    ''' for a blank column, matches none of them.
    ''' </summary>
    Public Const XFER_PAYSLIP_FORMAT_NLS_CUST As Integer = 24

    ''' <summary>
    ''' Every constant from here to the end of the module has the value 15, the same as
    ''' glng_R15_PAYSLIPS. Sharing one value, they cannot act as distinct Case labels or dictionary
    ''' keys, and a Select Case over them would only take the first matching branch. There are 22 of
    ''' them against 24 format codes, so they do not pair one to one with the format names.
    ''' </summary>
    Public Const COMPLETE_PAYSLIP_GROUP As Integer = 15
    Public Const REDUCED_PAYSLIP_GROUP As Integer = 15
    Public Const MERIDIAN_GROUP As Integer = 15
    Public Const ATHENS_REPORT As Integer = 15
    Public Const ATHENS_NMW_REPORT As Integer = 15
    Public Const PROSCENIUM_REPORT As Integer = 15
    Public Const MERIDIAN_REPORT As Integer = 15
    Public Const DEEP_SEA_REPORT As Integer = 15
    Public Const VELA_REPORT As Integer = 15
    Public Const BRAREVAN_REPORT As Integer = 15
    Public Const MERIDIAN_EXTRA_REPORT As Integer = 15
    Public Const MILAVEL_REPORT As Integer = 15
    Public Const PELLETOR_REPORT As Integer = 15
    Public Const ZALLETRA_REPORT As Integer = 15
    Public Const CALDABEX_REPORT As Integer = 15
    Public Const CWM_REPORT As Integer = 15
    Public Const LBC_REPORT As Integer = 15
    Public Const JALNOLIX_REPORT As Integer = 15
    Public Const FMRDO_REPORT As Integer = 15
    Public Const INDIGO_REPORT As Integer = 15
    Public Const NLS_REPORT As Integer = 15
    Public Const NLS_CUST_REPORT As Integer = 15

End Module
