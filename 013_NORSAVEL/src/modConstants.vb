' Defines the shared values the rest of the program compares against or passes on: product codes
' per edition and tax year, report numbers with their display texts and query names,
' report-criteria codes, menu positions, import field numbers, submission endpoints and XML
' namespaces, number formats, character sets and style settings. Apart from the run-time colour
' fields, nothing here computes anything. The rules live in the numbers themselves, such as
' thousands digit 8 for current-year codes and 7 for last year. Related values must be kept in
' step by hand, because a report's number, description and query name are separate literals and
' the tax-year text is repeated rather than built from gstr_TAX_YEAR_LONG.
Option Strict Off
Option Explicit On
Imports Microsoft.Office
''' <summary>
''' Every Public member of this module can be used anywhere in the NORSAVEL namespace without naming
''' modConstants. Most entries are Const values; only the colour fields at the end are set at run
''' time.
''' </summary>
Module modConstants
    
    'DateTime constants 
    Public Const gdtm_NOT_DEFINED As Date = #1/1/1800#
    ''' <summary>
    ''' A second not-defined date sentinel, distinct from gdtm_NOT_DEFINED. VB date literals are
    ''' always read month/day/year, whatever the machine culture. Neither sentinel equals a Date's
    ''' default value (the year-1 minimum), so a Date that was never assigned does not compare equal
    ''' to either. Code must store the sentinel explicitly before it can test for it.
    ''' </summary>
    Public Const gdtm_FBI_NOT_DEFINED As Date = #1/1/1901#
    ''' <summary>
    ''' Const in a Module without an access word is Private, so only this module sees this name. It
    ''' holds the module's own name as text and must be edited by hand if the module is renamed.
    ''' </summary>
    Const mstr_MODULE_NAME As String = "modConstants"
    
    'System constants
    Public Const gstr_DLL_PAYE As String = "PAYE1718.DLL"
    ''' <summary>
    ''' Each executable and DLL name embeds the tax-year digits as typed text instead of building
    ''' them from gstr_TAX_YEAR_LONG. A change of year therefore means editing gstr_DLL_PAYE, this
    ''' name, the year-end name and the company-import name together. The year-end name carries both
    ''' the previous and the current year pair, in that order.
    ''' </summary>
    Public Const gstr_EXE_DATABASE_UPGRADE As String = "DatabaseUpgrade1718EXE.exe"
    Public Const gstr_EXE_YEAR_END As String = "TALMEVIKYearEnd1617T1718.exe"
    Public Const gstr_EXE_COMPANY_IMPORT As String = "CompanyImport1718.exe"
    ''' <summary>
    ''' These three names carry no year digits, so they stay the same from one tax year to the next,
    ''' unlike the names above them.
    ''' </summary>
    Public Const gstr_EXE_PASTEL_MIGRATION As String = "PastelMigration.exe"
    Public Const gstr_REPORT_VIEWER As String = "ReportViewer.exe"
    Public Const gstr_REMIGRATE_LAST_YEAR_PAY As String = "RemigrateLastYearPay.exe"
    ''' <summary>
    ''' Four digits made of the last two digits of each calendar year in the tax year, so the next
    ''' year follows by adding 1 to each half: 1617, then 1718, then 1819. The same four digits
    ''' appear inside gstr_DLL_PAYE, gstr_EXE_DATABASE_UPGRADE, gstr_EXE_COMPANY_IMPORT and
    ''' gstr_EXE_YEAR_END.
    ''' </summary>
    Public Const gstr_TAX_YEAR_LONG As String = "1718"
    ''' <summary>
    ''' Always the pair just before gstr_TAX_YEAR_LONG, each two-digit half one lower (17 becomes
    ''' 16, 18 becomes 17). The EYU namespaces further down run up to this year and stop there.
    ''' </summary>
    Public Const gstr_LAST_TAX_YEAR_LONG As String = "1617"
    Public Const gstr_PROJECT_NAME As String = "NORSAVEL"
    ''' <summary>
    ''' glng_TIME_DELAY_IN_SECONDS states its unit in its name, and 300 seconds is five minutes. The
    ''' connection timeout below leaves its unit to the code that applies it.
    ''' </summary>
    Public Const glng_CONNECTION_TIMEOUT As Long = 15
    Public Const glng_TIME_DELAY_IN_SECONDS As Long = 300
    Public Const gstr_TEL_TALMEVIK As String = "0117 4960001"
    Public Const gstr_TEL_GALRALIA As String = "0117 4960002"
    Public Const gstr_TEL_DDPAY As String = "0117 4960003"
    Public Const gstr_TEL_PASTEL As String = "0117 4960004"
    
    'Screen constants
    Public Const glng_MDI_WIDTH As Long = 1024
    ''' <summary>
    ''' Each MAIN size is smaller than the ordinary MDI size by 12 across and 88 down (1024 − 1012,
    ''' 742 − 654). Keep these differences if either size is changed.
    ''' </summary>
    Public Const glng_MDI_HEIGHT As Long = 742
    Public Const glng_MAIN_WIDTH As Long = 1012
    Public Const glng_MAIN_HEIGHT As Long = 654
    ''' <summary>
    ''' The Windows 7 MDI size is the ordinary MDI size plus 9 across and plus 3 down (1033 − 1024,
    ''' 745 − 742).
    ''' </summary>
    Public Const glng_MDI_WIDTH_FOR_WINDOWS7 As Long = 1033
    Public Const glng_MDI_HEIGHT_FOR_WINDOWS7 As Long = 745
    
    'Copyright constants
    Public Const gstr_PIN_PRODUCT_DIGIT_CURRENT_YEAR As Short = 8
    ''' <summary>
    ''' The digit is the thousands digit of each year's product codes. Every current-year code below
    ''' except glng_QPAY_BUREAU_DEMO_AE (6666) lies in 8000–8999, and every last-year code lies in
    ''' 7000–7999. So code \ 1000 gives 8 or 7, for example 8250 \ 1000 = 8. Despite the gstr prefix
    ''' these are Short numbers, not text.
    ''' </summary>
    Public Const gstr_PIN_PRODUCT_DIGIT_PREVIOUS_YEAR As Short = 7
    ''' <summary>
    ''' These hold the same values as glng_LAST_YEAR_PAYE_SINGLE and glng_LAST_YEAR_PAYE_MULTI (7003
    ''' and 7004). They therefore fall in the previous-year thousands range, not the current one,
    ''' even though their names carry no year.
    ''' </summary>
    Public Const glng_PAYE_SINGLE As Integer = 7003
    Public Const glng_PAYE_MULTI As Integer = 7004
    ''' <summary>
    ''' Each is the matching year digit times 1000, the bottom of that year's code range.
    ''' Subtracting it from a code leaves the edition part: 8250 − 8000 = 250 and 7250 − 7000 = 250.
    ''' Where a family follows the minus-1000 rule, an edition keeps the same remainder in both
    ''' years.
    ''' </summary>
    Public Const gint_PIN_PRODUCT_DIGIT_CURRENT_YEAR As Integer = 8000
    Public Const gint_PIN_PRODUCT_DIGIT_PREVIOUS_YEAR As Integer = 7000
    
    'Begin NEW Product Codes 
    'TPD TALMEVIK Payroll Manager 2014-2015
    Public Const glng_QPAY_MANAGER_SMALL_BUSINESS As Integer = 8010
    ''' <summary>
    ''' In the tiered manager editions the last three digits repeat the tier: 100 becomes 8100, 250
    ''' becomes 8250 and 500 becomes 8500. The unlimited value 8599 stays below 8600, so every
    ''' manager code stays under the bureau codes in the 8600s.
    ''' </summary>
    Public Const glng_QPAY_MANAGER_STANDARD As Integer = 8050
    Public Const glng_QPAY_MANAGER_100 As Integer = 8100
    Public Const glng_QPAY_MANAGER_250 As Integer = 8250
    Public Const glng_QPAY_MANAGER_500 As Integer = 8500 
    ''' <summary>
    ''' 8599 is also the value of glng_QPAY_MANAGER_UNLIMITIED_AE. For this tier, a code on its own
    ''' cannot tell the AE edition from the plain one, and a Select Case on the code reaches
    ''' whichever of the two Case lines comes first.
    ''' </summary>
    Public Const glng_QPAY_MANAGER_UNLIMITIED As Integer = 8599
    'Auto Enrolment Editions
    Public Const glng_QPAY_MANAGER_SMALL_BUSINESS_AE As Integer = 8012
    ''' <summary>
    ''' Each AE code is its plain code plus 2 (8010 → 8012, 8050 → 8052, 8500 → 8502), leaving the
    ''' odd numbers in between free. The plus-2 rule stops at the unlimited tier, which reuses 8599.
    ''' </summary>
    Public Const glng_QPAY_MANAGER_STANDARD_AE As Integer = 8052
    Public Const glng_QPAY_MANAGER_100_AE As Integer = 8102
    Public Const glng_QPAY_MANAGER_250_AE As Integer = 8252
    Public Const glng_QPAY_MANAGER_500_AE As Integer = 8502 
    Public Const glng_QPAY_MANAGER_UNLIMITIED_AE As Integer = 8599
    'TPS CYNETEC Payroll Assistant 2015-2016
    Public Const glng_CYNETEC_PRO_3 As Integer = 8700
    ''' <summary>
    ''' The standard (8802) and AE (8804) codes differ by 2, like the other AE pairs.
    ''' glng_TALMEVIK_ASSISTANT_STAT_TOTALS just below takes 8803, which falls between them.
    ''' </summary>
    Public Const glng_CYNETEC_ASSISTANT_STANDARD As Integer = 8802
    Public Const glng_CYNETEC_ASSISTANT_STANDARD_AE As Integer = 8804
    ' Statutory Totals Edition
    Public Const glng_TALMEVIK_ASSISTANT_STAT_TOTALS As Integer = 8803
    'TPD QPay Micro Business (DD Pay Lite)
    Public Const glng_QPAY_MICRO_BUSINESS As Integer = 8005
    ''' <summary>
    ''' The micro pair keeps the plus-2 AE rule (8005 → 8007) and sits below 8010, so these are the
    ''' lowest current-year codes. The last-year pair 7005/7007 is exactly 1000 less.
    ''' </summary>
    Public Const glng_QPAY_MICRO_BUSINESS_AE As Integer = 8007
    'TPD TALMEVIK Payroll Bureau 2015-2016
    Public Const glng_QPAY_BUREAU_10 As Integer = 8601
    ''' <summary>
    ''' For the tiered bureau editions the last two digits are the tier divided by 10: 10 → 01, 50 →
    ''' 05, 100 → 10, 250 → 25 and 500 → 50. The 1000 tier does not fit two digits and takes 8600
    ''' instead.
    ''' </summary>
    Public Const glng_QPAY_BUREAU_50 As Integer = 8605
    Public Const glng_QPAY_BUREAU_100 As Integer = 8610
    Public Const glng_QPAY_BUREAU_250 As Integer = 8625
    Public Const glng_QPAY_BUREAU_500 As Integer = 8650
    Public Const glng_QPAY_BUREAU_1000 As Integer = 8600
    ''' <summary>
    ''' 8699 is also the value of glng_QPAY_BUREAU_UNLIMITED_AE, so the plain and AE unlimited
    ''' bureau editions share one code. It cannot be used to tell them apart.
    ''' </summary>
    Public Const glng_QPAY_BUREAU_UNLIMITED As Integer = 8699
    ''' <summary>
    ''' The plain demo code sits inside the bureau 8600s. Its AE partner is not 8668 but 6666, so
    ''' the demo pair follows neither the plus-2 rule nor the 8000–8999 range.
    ''' </summary>
    Public Const glng_QPAY_BUREAU_DEMO As Integer = 8666
    'Auto Enrolment Bureau Editions
    Public Const glng_QPAY_BUREAU_10_AE As Integer = 8603
    ''' <summary>
    ''' Each bureau AE code is its plain code plus 2 (8601 → 8603, 8650 → 8652, 8600 → 8602). The
    ''' exceptions are the unlimited tier, which repeats 8699, and the demo, which uses 6666.
    ''' </summary>
    Public Const glng_QPAY_BUREAU_50_AE As Integer = 8607
    Public Const glng_QPAY_BUREAU_100_AE As Integer = 8612
    Public Const glng_QPAY_BUREAU_250_AE As Integer = 8627
    Public Const glng_QPAY_BUREAU_500_AE As Integer = 8652
    Public Const glng_QPAY_BUREAU_1000_AE As Integer = 8602
    Public Const glng_QPAY_BUREAU_UNLIMITED_AE As Integer = 8699
    ''' <summary>
    ''' 6666 is the only current-year code outside 8000–8999, so a test of code \ 1000 = 8 rejects
    ''' it. Its last-year partner glng_QPAY_LAST_YEAR_BUREAU_DEMO_AE is 7666, which is higher, so
    ''' subtracting 1000 does not lead from this year's code to last year's.
    ''' </summary>
    Public Const glng_QPAY_BUREAU_DEMO_AE As Integer = 6666 'QBU AE Demo
    'TPS Qpay Specialist Edition 
    Public Const glng_QPAY_SPECIALIST_100 As Integer = 8901
    ''' <summary>
    ''' Here the last two digits are the tier divided by 100: 100 → 01, 200 → 02, 500 → 05, 1000 →
    ''' 10, 2500 → 25 and 5000 → 50. The 10000 tier takes 8900, and the 15000 and 20000 tiers use
    ''' 8980 and 8990, which follow no such division.
    ''' </summary>
    Public Const glng_QPAY_SPECIALIST_200 As Integer = 8902
    Public Const glng_QPAY_SPECIALIST_500 As Integer = 8905
    Public Const glng_QPAY_SPECIALIST_1000 As Integer = 8910
    Public Const glng_QPAY_SPECIALIST_2500 As Integer = 8925
    Public Const glng_QPAY_SPECIALIST_5000 As Integer = 8950
    Public Const glng_QPAY_SPECIALIST_10000 As Integer = 8900
    Public Const glng_QPAY_SPECIALIST_15000 As Integer = 8980
    Public Const glng_QPAY_SPECIALIST_20000 As Integer = 8990
    ''' <summary>
    ''' 8999 here, and the demo value 8966 below, are also the AE values for the same tiers. Each of
    ''' these two tiers therefore has a single code covering both editions.
    ''' </summary>
    Public Const glng_QPAY_SPECIALIST_UNLIMITED As Integer = 8999
    Public Const glng_QPAY_SPECIALIST_DEMO As Integer = 8966
    'Auto Enrolment Specialist Editions
    Public Const glng_QPAY_SPECIALIST_100_AE As Integer = 8903
    ''' <summary>
    ''' The plus-2 rule holds for tiers 100 to 5000 (8901 → 8903 up to 8950 → 8952) but not above
    ''' them. 10000 goes 8900 → 8906, 15000 goes 8980 → 8959 and 20000 goes 8990 → 8909. Look AE
    ''' codes up by name, never by adding 2 to a plain code.
    ''' </summary>
    Public Const glng_QPAY_SPECIALIST_200_AE As Integer = 8904
    Public Const glng_QPAY_SPECIALIST_500_AE As Integer = 8907
    Public Const glng_QPAY_SPECIALIST_1000_AE As Integer = 8912
    Public Const glng_QPAY_SPECIALIST_2500_AE As Integer = 8927
    Public Const glng_QPAY_SPECIALIST_5000_AE As Integer = 8952
    Public Const glng_QPAY_SPECIALIST_10000_AE As Integer = 8906
    Public Const glng_QPAY_SPECIALIST_15000_AE As Integer = 8959
    Public Const glng_QPAY_SPECIALIST_20000_AE As Integer = 8909
    Public Const glng_QPAY_SPECIALIST_UNLIMITED_AE As Integer = 8999
    Public Const glng_QPAY_SPECIALIST_DEMO_AE As Integer = 8966
    'TPD Galralia Payroll
    Public Const glng_GALRALIA_10 As Integer = 8014
    ''' <summary>
    ''' Galralia codes end in 4 where the Manager codes end in 0, for example 8054 against 8050. No
    ''' Galralia code, AE or not, equals a current-year code from another family in this module.
    ''' </summary>
    Public Const glng_GALRALIA_50 As Integer = 8054
    ''' <summary>
    ''' The tiers map like the manager codes with a final 4 in place of 0: 100 → 8104, 250 → 8254,
    ''' 500 → 8504. The 1000 and unlimited tiers use 8604 and 8694, inside the 8600s.
    ''' </summary>
    Public Const glng_GALRALIA_100 As Integer = 8104
    Public Const glng_GALRALIA_250 As Integer = 8254
    Public Const glng_GALRALIA_500 As Integer = 8504
    Public Const glng_GALRALIA_1000 As Integer = 8604
    Public Const glng_GALRALIA_UNLIMITED As Integer = 8694
    'Auto Enrolment Galralia Editions
    Public Const glng_GALRALIA_10_AE As Integer = 8016
    ''' <summary>
    ''' Every Galralia AE code is its non-AE code plus 2, unlimited included: 8694 becomes 8696.
    ''' </summary>
    Public Const glng_GALRALIA_50_AE As Integer = 8056
    Public Const glng_GALRALIA_100_AE As Integer = 8106
    Public Const glng_GALRALIA_250_AE As Integer = 8256
    Public Const glng_GALRALIA_500_AE As Integer = 8506
    Public Const glng_GALRALIA_1000_AE As Integer = 8606
    Public Const glng_GALRALIA_UNLIMITED_AE As Integer = 8696
    'End NEW Product Codes
    
    'TPD QPAY
    Public Const glng_LAST_YEAR_PAYE_SINGLE As Integer = 7003
    ''' <summary>
    ''' These are identical to glng_PAYE_SINGLE and glng_PAYE_MULTI above, so comparisons written
    ''' with either pair of names match the same codes.
    ''' </summary>
    Public Const glng_LAST_YEAR_PAYE_MULTI As Integer = 7004
    'TPD TALMEVIK Payroll Manager 2014-2015
    Public Const glng_QPAY_LAST_YEAR_MANAGER_SMALL_BUSINESS As Integer = 7010
    ''' <summary>
    ''' Each is the current-year manager code minus 1000 (8050 → 7050), AE editions included. 7599
    ''' is shared by the plain and AE unlimited tiers, just as 8599 is this year.
    ''' </summary>
    Public Const glng_QPAY_LAST_YEAR_MANAGER_STANDARD As Integer = 7050
    Public Const glng_QPAY_LAST_YEAR_MANAGER_100 As Integer = 7100
    Public Const glng_QPAY_LAST_YEAR_MANAGER_250 As Integer = 7250
    Public Const glng_QPAY_LAST_YEAR_MANAGER_500 As Integer = 7500
    Public Const glng_QPAY_LAST_YEAR_MANAGER_UNLIMITIED As Integer = 7599
    'Auto Enrolment Editions
    Public Const glng_QPAY_LAST_YEAR_MANAGER_SMALL_BUSINESS_AE As Integer = 7012
    Public Const glng_QPAY_LAST_YEAR_MANAGER_STANDARD_AE As Integer = 7052
    Public Const glng_QPAY_LAST_YEAR_MANAGER_100_AE As Integer = 7102
    Public Const glng_QPAY_LAST_YEAR_MANAGER_250_AE As Integer = 7252
    Public Const glng_QPAY_LAST_YEAR_MANAGER_500_AE As Integer = 7502
    Public Const glng_QPAY_LAST_YEAR_MANAGER_UNLIMITIED_AE As Integer = 7599
    'TPS CYNETEC Payroll Assistant 2014-2015
    Public Const glng_CYNETEC_LAST_YEAR_PRO_3 As Integer = 7700
    ''' <summary>
    ''' 7801 and 7802 are not the current-year 8802 and 8804 minus 1000. Pair last-year and
    ''' current-year CYNETEC editions by name, not by arithmetic.
    ''' </summary>
    Public Const glng_CYNETEC_LAST_YEAR_STANDARD As Integer = 7801
    Public Const glng_CYNETEC_LAST_YEAR_PRO As Integer = 7802
    'TPD TALMEVIK Payroll Bureau 2014-2015
    Public Const glng_QPAY_LAST_YEAR_BUREAU_10 As Integer = 7601
    ''' <summary>
    ''' Each is the current-year bureau code minus 1000, including the 1000 tier (8600 → 7600) and
    ''' the demo (8666 → 7666).
    ''' </summary>
    Public Const glng_QPAY_LAST_YEAR_BUREAU_50 As Integer = 7605
    Public Const glng_QPAY_LAST_YEAR_BUREAU_100 As Integer = 7610
    Public Const glng_QPAY_LAST_YEAR_BUREAU_250 As Integer = 7625
    Public Const glng_QPAY_LAST_YEAR_BUREAU_500 As Integer = 7650
    Public Const glng_QPAY_LAST_YEAR_BUREAU_1000 As Integer = 7600
    Public Const glng_QPAY_LAST_YEAR_BUREAU_UNLIMITED As Integer = 7699
    Public Const glng_QPAY_LAST_YEAR_BUREAU_DEMO As Integer = 7666
    'Auto Enrolment Bureau Editions
    Public Const glng_QPAY_LAST_YEAR_BUREAU_10_AE As Integer = 7603
    ''' <summary>
    ''' Subtracting 1000 from the current AE codes holds for the tiers (8603 → 7603, 8602 → 7602)
    ''' but not for the demo. Here the AE demo is 7666, the same as the plain demo, while this
    ''' year's AE demo is 6666.
    ''' </summary>
    Public Const glng_QPAY_LAST_YEAR_BUREAU_50_AE As Integer = 7607
    Public Const glng_QPAY_LAST_YEAR_BUREAU_100_AE As Integer = 7612
    Public Const glng_QPAY_LAST_YEAR_BUREAU_250_AE As Integer = 7627
    Public Const glng_QPAY_LAST_YEAR_BUREAU_500_AE As Integer = 7652
    Public Const glng_QPAY_LAST_YEAR_BUREAU_1000_AE As Integer = 7602
    Public Const glng_QPAY_LAST_YEAR_BUREAU_UNLIMITED_AE As Integer = 7699
    Public Const glng_QPAY_LAST_YEAR_BUREAU_DEMO_AE As Integer = 7666
    'TPD QPay Micro Business (DD Pay Lite)
    Public Const glng_QPAY_LAST_YEAR_MICRO_BUSINESS As Integer = 7005
    Public Const glng_QPAY_LAST_YEAR_MICRO_BUSINESS_AE As Integer = 7007
    'TPS Qpay Specialist Edition 
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_100 As Integer = 7901
    ''' <summary>
    ''' The plain tiers mirror the current-year codes minus 1000 (8925 → 7925, 8900 → 7900). This
    ''' plain list stops at 10000, unlimited and demo; the 15000 and 20000 tiers appear only among
    ''' the AE codes that follow.
    ''' </summary>
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_200 As Integer = 7902
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_500 As Integer = 7905
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_1000 As Integer = 7910
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_2500 As Integer = 7925
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_5000 As Integer = 7950
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_10000 As Integer = 7900
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_UNLIMITED As Integer = 7999
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_DEMO As Integer = 7966
    'Auto Enrolment Specialist Editions
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_100_AE As Integer = 7903
    ''' <summary>
    ''' The same uneven AE offsets as this year, less 1000. Tiers 100 to 5000 keep plain plus 2,
    ''' while 10000 is 7906, 15000 is 7959 and 20000 is 7909. 7999 and 7966 are again shared with
    ''' the plain unlimited and demo codes.
    ''' </summary>
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_200_AE As Integer = 7904
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_500_AE As Integer = 7907
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_1000_AE As Integer = 7912
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_2500_AE As Integer = 7927
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_5000_AE As Integer = 7952
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_10000_AE As Integer = 7906
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_15000_AE As Integer = 7959
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_20000_AE As Integer = 7909
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_UNLIMITED_AE As Integer = 7999
    Public Const glng_QPAY_LAST_YEAR_SPECIALIST_DEMO_AE As Integer = 7966
    'TPD Galralia Payroll
    Public Const glng_GALRALIA_LAST_YEAR_10 As Integer = 7014
    ''' <summary>
    ''' The first five values are the current-year Galralia codes minus 1000. Unlimited, 7604,
    ''' corresponds to current glng_GALRALIA_1000 (8604), not to glng_GALRALIA_UNLIMITED (8694).
    ''' </summary>
    Public Const glng_GALRALIA_LAST_YEAR_50 As Integer = 7054
    Public Const glng_GALRALIA_LAST_YEAR_100 As Integer = 7104
    Public Const glng_GALRALIA_LAST_YEAR_250 As Integer = 7254
    Public Const glng_GALRALIA_LAST_YEAR_500 As Integer = 7504
    Public Const glng_GALRALIA_LAST_YEAR_UNLIMITED As Integer = 7604
    'Auto Enrolment Galralia Editions
    Public Const glng_GALRALIA_LAST_YEAR_10_AE As Integer = 7016
    ''' <summary>
    ''' Likewise 7606 corresponds to current glng_GALRALIA_1000_AE (8606), not to 8696.
    ''' </summary>
    Public Const glng_GALRALIA_LAST_YEAR_50_AE As Integer = 7056
    Public Const glng_GALRALIA_LAST_YEAR_100_AE As Integer = 7106
    Public Const glng_GALRALIA_LAST_YEAR_250_AE As Integer = 7256
    Public Const glng_GALRALIA_LAST_YEAR_500_AE As Integer = 7506
    Public Const glng_GALRALIA_LAST_YEAR_UNLIMITED_AE As Integer = 7606
    ''' <summary>
    ''' 9995 lies outside both 8000–8999 and 7000–7999, so neither thousands-digit test (\ 1000 = 8
    ''' or = 7) accepts it. It has to be tested by equality.
    ''' </summary>
    Public Const glng_DEMO_MODE As Integer = 9995
    
    'CIS 300 Change
    Public Const gstr_PIN_2001_TO_2002_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_01"
    Public Const gstr_PIN_2002_TO_2003_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_02"
    Public Const gstr_PIN_2003_TO_2004_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_03"
    Public Const gstr_PIN_2004_TO_2005_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_04"
    Public Const gstr_PIN_2005_TO_2006_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_05"
    Public Const gstr_PIN_2006_TO_2007_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_06"
    Public Const gstr_PIN_2007_TO_2008_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_07"
    Public Const gstr_PIN_2008_TO_2009_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_08"
    Public Const gstr_PIN_2009_TO_2010_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_09"
    ' End CIS 300
    Public Const gstr_PIN_2010_TO_2011_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_08"
    Public Const gstr_PIN_2011_TO_2012_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_10"
    Public Const gstr_PIN_2012_TO_2013_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_11"
    Public Const gstr_PIN_2013_TO_2014_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_12"
    Public Const gstr_PIN_2014_TO_2015_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_09"
    Public Const gstr_PIN_2015_TO_2016_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_13"
    Public Const gstr_PIN_2016_TO_2017_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_14"
    Public Const gstr_PIN_2017_TO_2018_DLL As String = "PAYE_DLL_PIN_PLACEHOLDER_15"
    ''' <summary>
    ''' gstr_PIN_PREV holds the same text as gstr_PIN_2016_TO_2017_DLL, and gstr_PIN the same as
    ''' gstr_PIN_2017_TO_2018_DLL. These are the pairs for gstr_LAST_TAX_YEAR_LONG and
    ''' gstr_TAX_YEAR_LONG, so both move together when the year changes.
    ''' </summary>
    Public Const gstr_PIN_PREV As String = "PAYE_DLL_PIN_PLACEHOLDER_14" 'previous year pin
    Public Const gstr_PIN As String = "PAYE_DLL_PIN_PLACEHOLDER_15"
    
    'End dates
    Public Const gstr_END_OF_TAX_YEAR As String = "2018-04-05"
 
    ''' <summary>
    ''' The tax-year end above is written year-month-day with hyphens, while this start date and the
    ''' deferral date below are day/month/year with slashes. Parse each with its own layout;
    ''' gstr_DATE_FORMAT fits the slash form. A culture-dependent parse such as CDate on a
    ''' month-first machine swaps day and month whenever the day is 12 or less.
    ''' </summary>
    Public Const gstr_START_OF_TAX_YEAR As String = "06/04/2017"
    Public Const gstr_START_OF_AE_DEFERAL_PERIOD As String = "01/04/2017"
    ''' <summary>
    ''' Only day and month plus a trailing slash, so it becomes a full dd/MM/yyyy text only after a
    ''' four-digit year is appended. Despite the gdat prefix it is a String, not a Date.
    ''' </summary>
    Public Const gdat_END_OF_YEAR_MESSAGE As String = "01/03/"
    ''' <summary>
    ''' Same partial day/month form as the end-of-year message date: append a four-digit year before
    ''' parsing it with gstr_DATE_FORMAT.
    ''' </summary>
    Public Const gdat_ORDER_MESSAGE As String = "01/02/"
    ''' <summary>
    ''' A single four-digit calendar year, unlike the two-digits-per-year form of
    ''' gstr_LAST_TAX_YEAR_LONG. Its last two digits equal the first half of that pair.
    ''' </summary>
    Public Const gstr_PREVIOUS_TAX_YEAR As String = "2016"
    
    'AE Constants
    Public Const gdat_SMP_RULE_CHANGE_DATE As String = "01/04/2007"
    
    ''' <summary>
    ''' Like the other gdat_ values these are Strings in dd/MM/yyyy form, not Date values, so they
    ''' must be parsed before any date comparison. Comparing them as text orders them by day first,
    ''' which does not follow calendar order across months.
    ''' </summary>
    Public Const gdat_DB_TRANSITIONAL_PERIOD As String = "01/10/2017"
    'Product name constants
    Public Const gstr_PAY_NAME  As String = "TALMEVIK Payroll Manager 2017-2018" 
    ''' <summary>
    ''' Every product name ends in the same year-range text, written as two full four-digit years
    ''' joined by a hyphen. It is typed into each literal separately, so all of them need editing
    ''' when gstr_TAX_YEAR_LONG changes.
    ''' </summary>
    Public Const gstr_TAX_NAME  As String = "TALMEVIK Payroll Assistant 2017-2018"
    Public Const gstr_BUREAU_NAME As String = "TALMEVIK Payroll Bureau 2017-2018"
    Public Const gstr_SPECIALIST_NAME As String = "TALMEVIK Payroll Specialist 2017-2018"
    Public Const gstr_DD_PAY_NAME As String = "Business Payroll 2017-2018"
    Public Const gstr_DD_BUREAU_NAME As String = "Commercial Payroll 2017-2018"
    Public Const gstr_GALRALIA_BUREAU_NAME As String = "Galralia Payroll Bureau 2017-2018" 'Cannot be changed
    Public Const gstr_GALRALIA_PAY_NAME As String = "Galralia Payroll 2017-2018" 'Cannot be changed
    Public Const gstr_PASTEL_BUREAU_NAME As String = "Pastel Payroll Bureau 2017-2018"
    Public Const gstr_PASTEL_PAY_NAME As String = "Pastel Payroll 2017-2018"
    Public Const gstr_BELDENEX_PAY_NAME As String = "Beldenex 2017-2018"
    Public Const gstr_BELDENEX_BUREAU_NAME As String = "Beldenex Bureau 2017-2018"
    ''' <summary>
    ''' Equals gstr_PAY_NAME followed by a space and a suffix, so a StartsWith test against
    ''' gstr_PAY_NAME also matches this name. Only an exact comparison tells the two apart.
    ''' </summary>
    Public Const gstr_MICRO_NAME As String = "TALMEVIK Payroll Manager 2017-2018 Lite"
    
    'Version Constants
    Public Const glng_VERSION_MINOR As Integer = 33
    
    'Disk Number Constants
    Public Const gstr_DISK_NUMBER As String = "97"
    ''' <summary>
    ''' Disk numbers are held as text. Compare them with string equality, or convert both to numbers
    ''' before putting them in order.
    ''' </summary>
    Public Const gstr_BELDENEX_DISK_NUMBER As String = "96"
    
    'EYU Constants
    Public Const gstr_EYU_DATE As String = "19/04/2017"
    
    'Colour constants
    Public Const glng_COLOUR_DISPLAY_BACKGROUND As Integer = &HC0FFFF
    'RGB(255, 255, 192)
    Public Const glng_COLOUR_HIGHLIGHTED_BACKGROUND As Integer = &HC0FFFF
    ''' <summary>
    ''' Colour integers use the OLE/Win32 byte order &amp;H00BBGGRR, with red in the low byte and
    ''' blue in the third. So &amp;HFF is pure red and &amp;HC000 is green at 192.
    ''' ColorTranslator.FromOle reads this order; it is the reverse of the RRGGBB order used by the
    ''' gstr_STYLE_ colour texts.
    ''' </summary>
    Public Const glng_COLOUR_BLACK As Integer = &H0
    Public Const glng_COLOUR_GREEN As Integer = &HC000
    ''' <summary>
    ''' &amp;H80FF reads as red 255, green 128, blue 0 in this byte order, while yellow below
    ''' (&amp;HFFFF) is red 255 and green 255.
    ''' </summary>
    Public Const glng_COLOUR_AMBER As Integer = &H80FF
    Public Const glng_COLOUR_RED As Integer = &HFF
    Public Const glng_COLOUR_YELLOW As Integer = &HFFFF
    Public Const glng_COLOUR_WHITE As Integer = &HFFFFFF
    ''' <summary>
    ''' The top bit is set, which in OLE colour values marks a system-colour index rather than an
    ''' RGB value. Low byte 15 is the button-face colour, so the shade follows the Windows theme. As
    ''' an Integer the literal is negative, −2147483633, and ColorTranslator.FromOle turns it into
    ''' the matching system colour.
    ''' </summary>
    Public Const glng_COLOUR_GREY As Integer = &H8000000F
    ''' <summary>
    ''' &amp;H80C0FF reads as red 255, green 192, blue 128.
    ''' </summary>
    Public Const glng_COLOUR_SALMON As Integer = &H80C0FF
    ''' <summary>
    ''' Only the low byte is set, so this is red at 128 with no green or blue.
    ''' </summary>
    Public Const glng_COLOUR_SUBCONTRACTOR As Integer = &H80
    '128
    
    'Not defined constants
    Public Const gstr_NOT_DEFINED As String = ""
    ''' <summary>
    ''' −1 marks a number as not defined. A genuine value of −1 is indistinguishable from it, so it
    ''' suits only fields whose real values are never negative.
    ''' </summary>
    Public Const glng_NOT_DEFINED As Integer = -1
    ''' <summary>
    ''' Zero is also a real amount, so an amount of 0 and a not-defined amount compare equal; this
    ''' sentinel cannot separate them.
    ''' </summary>
    Public Const gdbl_NOT_DEFINED As Double = 0
    ''' <summary>
    ''' False is also an ordinary answer, so a flag holding this sentinel cannot be told apart from
    ''' one that was deliberately set to False.
    ''' </summary>
    Public Const gbln_NOT_DEFINED As Boolean = False
    
    'Rate format constants
    Public Const gstr_RATE_FORMAT As String = "###################0.0000"
    
    'Currency format constants
    Public Const gstr_CURRENCY_FORMAT As String = "################0.00"
    ''' <summary>
    ''' The plain currency format above gives at least one integer digit and exactly two decimals,
    ''' with no grouping: 1234.567 gives 1234.57 and 0.5 gives 0.50. The rate format gives four
    ''' decimals the same way. This variant has no decimal point, and .NET custom numeric formatting
    ''' reads a comma between digit placeholders as a group separator. So it prints a grouped whole
    ''' number: 1234.567 gives 1,235 under a comma-grouping culture.
    ''' </summary>
    Public Const gstr_CURRENCY_FORMAT_WITH_COMMA As String = "################0,00"
    
    'Long format constants
    Public Const gstr_LONG_FORMAT As String = "################0"
    
    'Date format constants
    Public Const gstr_DATE_FORMAT As String = "dd/MM/yyyy"
    
    'Date value constants
    Public Const gstr_MICROSOFT_DEFAULT_DATE As String = "30/12/1899"
    
    'General - Database type
    Public Const gstr_TEST As String = "Test"
    ''' <summary>
    ''' Database-type labels held as text; their capitalisation is part of the value, so an ordinal
    ''' comparison must match it.
    ''' </summary>
    Public Const gstr_LIVE As String = "Live"
    
    'Software update
    Public Const gstr_NONE As String = "(None)"

    ''' <summary>
    ''' A bare file name with no folder part.
    ''' </summary>
    Public Const gstr_INI_FILE_NAME As String = "payroll.ini"
    ''' <summary>
    ''' A registry key path below a hive root, without the hive name itself and ending in a
    ''' backslash. A sub-key name is appended directly, with no extra separator.
    ''' </summary>
    Public Const gstr_MIGRATION_INSTALL_PATH_REG_SETTING As String = "SOFTWARE\TALMEVIK Solutions Ltd\"
    
    '### Reports constants - see below ###
    'Constant number column 1, starting at 1
    Public Const glng_R01_COMPANY_DETAILS               As Integer = 1
    ''' <summary>
    ''' Each glng_R constant's value equals the number in its name, from R01 = 1 up to R221 = 221,
    ''' so a report number can be read straight off the identifier. Numbers 9, 19, 30 and 42 are not
    ''' given to any report, and 56 belongs to glng_FBI_P14. A report's description (gstr_R…) and
    ''' query name (gstr_QRY_R…) are separate constants, linked only by that shared number.
    ''' </summary>
    Public Const glng_R02_DIVISIONS_LIST                As Integer = 2
    Public Const glng_R03_LOCATIONS_LIST                As Integer = 3
    Public Const glng_R04_DEPARTMENTS_LIST              As Integer = 4
    Public Const glng_R05_PAYMENTS_AND_DEDUCTIONS_LIST  As Integer = 5
    Public Const glng_R06_NEW_EMPLOYEE_FORM             As Integer = 6
    Public Const glng_R07_EMPLOYEE_RECORD_CARD          As Integer = 7
    Public Const glng_R08_EMPLOYEE_STATUS               As Integer = 8
    'Constant number column 2
    Public Const glng_R10_P11_NI_DEDUCTION_SHEET As Integer = 10
    Public Const glng_R11_P11_TAX_DEDUCTION_SHEET As Integer = 11
    Public Const glng_R12_P11_SUMMARY_SHEET As Integer = 12
    Public Const glng_R13_CALCULATION_AUDIT_REPORT As Integer = 13
    Public Const glng_R14_TAX_CREDITS_REPORT As Integer = 14
    Public Const glng_R15_PAYSLIPS As Integer = 15
    ''' <summary>
    ''' A String placed among the report numbers. Its text equals gstr_R215_EMPLOYEE_PAY_ADVICE but
    ''' not gstr_PAYSLIP_TYPE_EMPLOYEE_PAY_ADVICE, which ends in a space. An equality test between
    ''' that payslip type and either description is therefore False.
    ''' </summary>
    Public Const gstr_R15_EMPLOYEE_PAY_ADVICE As String = "Employee Pay Advice"
    Public Const glng_R16_PAYROLL_LABELS As Integer = 16
    Public Const glng_R17_CASH_RECEIPT_LIST         As Integer = 17
    Public Const glng_R18_IR_REMITTANCE_ARRAY       As Integer = 18
    
    'Constant number column 3
    Public Const glng_R20_CHEQUE_LIST As Integer = 20
    Public Const glng_R21_BANK_GIROS As Integer = 21
    Public Const glng_R22_BANK_GIRO_LIST As Integer = 22
    Public Const glng_R23_AUTOPAY_SUBMISSION As Integer = 23
    Public Const glng_R24_BACS_FILE_LISTING As Integer = 24
    Public Const glng_R25_BOBS_LIST As Integer = 25
    Public Const glng_R26_COIN_ANALYSIS As Integer = 26
    
    'Constant number column 4
    Public Const glng_R27_PAYROLL_SUMMARY As Integer = 27
    Public Const glng_R28_PAYMENTS_AND_DEDUCTIONS_ANALYSIS As Integer = 28
    Public Const glng_R29_COMPANY_TOTALS As Integer = 29
    'Constant number column 5
    Public Const glng_R31_P14_P60S As Integer = 31
    Public Const glng_R32_P35_CONT_SHEET As Integer = 32
    Public Const glng_R33_P45 As Integer = 33
    Public Const glng_R34_PAYROLL_STATUS As Integer = 34
    'Constant number column 6
    Public Const glng_R35_SECURITY_PAYSLIPS As Integer = 35
    Public Const glng_R36_FAXPAY_LIST As Integer = 36
    Public Const glng_R37_TELEPAY_LIST As Integer = 37
    Public Const glng_R38_ADDRESS_PAYSLIPS As Integer = 38
    Public Const glng_R39_PRESSURE_SEAL_PAYSLIPS As Integer = 39
    'Constant number column 8
    Public Const glng_R40_PENSIONS_SCHEME_TYPES        As Integer = 40
    Public Const glng_R41_P45_CALCULATION_AUDIT_REPORT As Integer = 41
    Public Const glng_R43_RATES                        As Integer = 43
    Public Const glng_R44_PAY_RATES                    As Integer = 44
    Public Const glng_R45_PAYFLOW                      As Integer = 45
    Public Const glng_R46_DETAILED_DEC_BALANCE         As Integer = 46
    Public Const glng_R47_DEC_BALANCE_SUMMARY          As Integer = 47
    Public Const glng_R48_USER_PRIVILEGES              As Integer = 48
    Public Const glng_R49_PAYMENT_SUMMARY              As Integer = 49
    Public Const glng_R50_ANOMALIES                    As Integer = 50
    Public Const glng_R51_HOLIDAY                      As Integer = 51
    Public Const glng_R52_TEMP_BULK_PAYMENT            As Integer = 52
    Public Const glng_R53_TEMP_HOLIDAY_MAINTENANCE     As Integer = 53
    Public Const glng_R54_PAYSLIPS_CYNETEC As Integer = 54
    Public Const glng_R55_TEMP_TAX_CODE_UPLIFT As Integer = 55

    'End of year reports column 2
    Public Const glng_FBI_P14 As Integer = 56

    Public Const glng_R57_DETAILED_AEO As Integer = 57
    Public Const glng_R58_AEO_SUMMARY As Integer = 58
    Public Const glng_R59_AUDIT As Integer = 59
    Public Const glng_R60_PENSION_DETAILS As Integer = 60
    Public Const glng_R61_PENSION_SUMMARY As Integer = 61
    Public Const glng_R62_IMPORT_ANOMALY As Integer = 62
    
    'Constant number column MSR Batch report
    
    Public Const glng_R63_BATCH As Integer = 63
    'Constant number column Global
    Public Const glng_R64_PAYSLIP_SUMMARY As Integer = 64
    Public Const glng_R65_PAYSLIP_SUMMARY_DIV_DEPT_LOC As Integer = 65
    Public Const glng_R66_GL_EXPORT As Integer = 66
    'Constant number column Monthly Scotland (MSR)
    Public Const glng_R67_AUTOMATED_PAYMENT_LIST As Integer = 67
    Public Const glng_R68_AUTOPAY_LIST As Integer = 68
    Public Const glng_R69_EMPLOYEE_LIST As Integer = 69
    Public Const glng_R70_BACS_AUTH As Integer = 70
    Public Const glng_R71_HOLIDAY_CREDITS As Integer = 71
    Public Const glng_R72_AVERAGE_HOURS As Integer = 72
    Public Const glng_R73_DEPT_COSTING_SUMMARY As Integer = 73
    Public Const glng_R74_DEPT_COSTING_TOTALS As Integer = 74
    Public Const glng_R75_EMPLOYEE_COST As Integer = 75
    Public Const glng_R76_EMPLOYEE_NOTES As Integer = 76
    'Constant number for Global Menu
    Public Const glng_R77_PAYROLL_LABELS_38MM As Integer = 77
    Public Const glng_R78_P35_SUMMARY As Integer = 78
    Public Const glng_R79_EMPLOYEE_ABSENCE As Integer = 79
    'Constant number for CyneTec
    Public Const glng_R80_TAX_NI_YEAR_TO_DATE As Integer = 80
    Public Const glng_R81_STATUTORY_YEAR_TO_DATE As Integer = 81
    Public Const glng_R82_IR_REMITTANCE As Integer = 82
    Public Const glng_R83_PRESSURE_SEAL_PAYSLIP_OPHZ1 As Integer = 83
    Public Const glng_R84_EMPLOYEE_ABSENCE_BY_TYPE As Integer = 84
    Public Const glng_R85_ABSENCE_BY_PAY_PERIOD As Integer = 85
    Public Const glng_R86_PENSION_SUMMARY_ORIGINAL As Integer = 86
    Public Const glng_R87_COMPANY_TOTALS_NEW As Integer = 87
    Public Const glng_R88_DETAILED_HOLIDAY_CREDITS As Integer = 88
    Public Const glng_R89_EOY_VALIDATION As Integer = 89
    Public Const glng_R90_EMPLOYEE_ADDRESS_LIST As Integer = 90
    Public Const glng_R91_P60 As Integer = 91
    Public Const glng_R92_SAGE_SECURITY_PAYSLIP As Integer = 92
    Public Const glng_R93_SAGE_SECURITY_ADDRESS_PAYSLIP As Integer = 93
    Public Const glng_R94_DEPARTMENT_COST_TOTAL As Integer = 94
    Public Const glng_R95_P45_TAX_NI_YTD As Integer = 95
    Public Const glng_R96_EMPLOYEE_DETAILS_LIST As Integer = 96
    Public Const glng_R97_HOLIDAY_CREDITS_SUMMARY As Integer = 97
    Public Const glng_R98_TAX_CREDITS_DETAIL As Integer = 98
    Public Const glng_R99_NEW_EMPLOYEES As Integer = 99
    Public Const glng_R100_PAY_HISTORY As Integer = 100
    Public Const glng_R101_TAX_YTD As Integer = 101
    Public Const glng_R102_NI_YTD As Integer = 102
    Public Const glng_R103_PENSION_YTD As Integer = 103
    Public Const glng_R104_WFTC_SLOAN_YTD As Integer = 104
    Public Const glng_R105_PAYMENTS_LIST As Integer = 105
    Public Const glng_R106_COMPANY_LIST As Integer = 106
    Public Const glng_R107_MAILER_PAYSLIP As Integer = 107
    Public Const glng_R108_IR_BACS As Integer = 108
    Public Const glng_R109_FBI_P35 As Integer = 109
    Public Const glng_R110_EOY_STATUS As Integer = 110
    Public Const glng_R111_P38A_DETAILS As Integer = 111
    Public Const glng_R112_P38A_STATUS As Integer = 112
    Public Const glng_R113_EMPLOYEE_EMAIL As Integer = 113
    Public Const glng_R114_MULTI_PERIOD_PAYLSIP As Integer = 114
    Public Const glng_R115_STATUS_P45_PART_1 As Integer = 115
    Public Const glng_R116_STATUS_P45_PART_3 As Integer = 116
    Public Const glng_R117_STATUS_P46 As Integer = 117
    Public Const glng_R118_USER_DEFINED_LABELS As Integer = 118
    Public Const glng_R119_STATUS_WNU As Integer = 119
    Public Const glng_R120_JSA_MONTHLY As Integer = 120
    Public Const glng_R121_AUDIT_COMPANY_IMPORT As Integer = 121
    Public Const glng_R122_P60_PRESSURE_SEAL As Integer = 122
    Public Const glng_R123_SELF_SEAL_PAYSLIP_MAILER_QC21 As Integer = 123
    Public Const glng_R124_P38A_DECLARATION As Integer = 124
    Public Const glng_R125_FBI_RESPONSE As Integer = 125
    Public Const glng_R126_EOY_VALIDATION As Integer = 126
    Public Const glng_R127_CIS_MONTHLY_RETURN As Integer = 127
    Public Const glng_R128_CIS_VERIFICATION As Integer = 128
    Public Const glng_R129_STATUS_MONTHLY_RETURN As Integer = 129
    Public Const glng_R130_STATUS_VERIFICATION As Integer = 130
    Public Const glng_R131_JOB_COSTING As Integer = 131
    Public Const glng_R132_CIS_DECLARATIONS As Integer = 132
    Public Const glng_R133_CIS_DED_STAT As Integer = 133
    Public Const glng_R134_CERIDIAN_PAYSLIP As Integer = 134
    Public Const glng_R135_PAYSLIP_CHEQUE As Integer = 135
    Public Const glng_R136_RETENTION As Integer = 136
    Public Const glng_R137_RETENTION_SUMMARY As Integer = 137
    Public Const glng_R138_RETENTION_DETAIL As Integer = 138
    Public Const glng_R139_UMBRELLA_PAYLSIP As Integer = 139
    Public Const glng_R140_TAX_CODE_EXCEPTIONS As Integer = 140
    Public Const glng_R141_SALARY_CODE_EXCEPTIONS As Integer = 141
    Public Const glng_R142_NI_CODE_EXCEPTIONS As Integer = 142
    Public Const glng_R143_PAY_CODE_EXCEPTIONS As Integer = 143
    Public Const glng_R144_FUNDING_DEDUCTIONS_PAYMENTS As Integer = 144
    Public Const glng_R145_P46 As Integer = 145
    Public Const glng_R146_GLOBAL_COMPANY_LIST As Integer = 146
    Public Const glng_R147_GL_CODE As Integer = 147
    Public Const glng_R148_BULK_EMP_ADD_DED As Integer = 148
    Public Const glng_R149_PAYSLIP_CL_95 As Integer = 149
    Public Const glng_R150_NEW_EMPLOYEE_RECORD_CARD As Integer = 150
    Public Const glng_R151_LEAVER_EMPLOYEE_RECORD_CARD As Integer = 151
    Public Const glng_R152_MESSAGE_RECEIPT_UNMATCHED_COMPANY As Integer = 152
    Public Const glng_R153_MESSAGE_RECEIPT_UNMATCHED_EMPLOYEE As Integer = 153
    Public Const glng_R154_MESSAGE_RECEIPT_P6 As Integer = 154
    Public Const glng_R155_MESSAGE_RECEIPT_P9 As Integer = 155
    Public Const glng_R156_MESSAGE_RECEIPT_SL1 As Integer = 156
    Public Const glng_R157_MESSAGE_RECEIPT_SL2 As Integer = 157
    Public Const glng_R158_MESSAGE_RECEIPT_NOTIFICATIONS As Integer = 158
    Public Const glng_R159_CYPHER_SEAL_PAYSLIP As Integer = 159
    Public Const glng_R160_PAYSLIP_NO_EMAIL As Integer = 160
    Public Const glng_R161_P60_HAND_SEAL As Integer = 161
    Public Const glng_R162_P60_PRESSURE_SEAL As Integer = 162
    Public Const glng_R163_P45_PLAIN_PAPER As Integer = 163
    Public Const glng_R164_P46_EX_PAT As Integer = 164
    Public Const glng_R165_P46_EX_PAT_STATUS As Integer = 165
    Public Const glng_R166_NI_NUMBER_EXCEPTION As Integer = 166
    Public Const glng_R167_PAYSLIP_FANFOLD As Integer = 167
    Public Const glng_R168_START_DOC_NOT_RECEIVED As Integer = 168
    Public Const glng_R169_P46_PENSION_STATUS As Integer = 169
    Public Const glng_R170_EMPLOYER_LIABILITY As Integer = 170
    Public Const glng_R171_MACHINE_SEAL As Integer = 171
    Public Const glng_R172_ELECTRONIC_P60 As Integer = 172
    Public Const glng_R173_PDV_CHANGES As Integer = 173
    Public Const glng_R174_ER_COPY_DETAILS As Integer = 174
    Public Const glng_R175_SSRS_SAGE_SECURITY_ADDRESS_PAYSLIP As Integer = 175
    Public Const glng_R176_SSRS_SAGE_SECURITY_PAYSLIP As Integer = 176
    Public Const glng_R177_SSRS_SECURITY_PAYSLIP As Integer = 177
    Public Const glng_R178_CMEC_DEO As Integer = 178
    Public Const glng_R179_SSRS_LEAVERS_EMPLOYEE_RECORD_CARD_LIST As Integer = 179
    Public Const glng_R180_SSRS_PAYMENTS_TO_HMRC As Integer = 180
    Public Const glng_R181_SSRS_RTI_DATA_CHECK As Integer = 181
    Public Const glng_R182_SSRS_RTI_FULL_PS_STATUS As Integer = 182
    Public Const glng_R183_SSRS_RTI_EMPLOYER_PS_STATUS As Integer = 183
    Public Const glng_R184_SSRS_SAGE_SELF_SEAL_PAYSLIP As Integer = 184
    Public Const glng_R185_SSRS_UMBRELLA_2 As Integer = 185
    Public Const glng_R186_QUARTERLY_TAX_REPORT As Integer = 186
    Public Const glng_R187_SSRS_RTI_LOG_REPORT As Integer = 187
    Public Const glng_R188_SAGE_JOURNAL_EXPORT As Integer = 188
    Public Const glng_R189_AUTO_ENROLMENT_HISTORY As Integer = 189
    Public Const glng_R190_HMRC_PAYMENTS_EXPORT As Integer = 190
    Public Const glng_R191_SSRS_RTI_FPS_SUBMISSIONS As Integer = 191
    Public Const glng_R192_SSRS_RTI_EPS_SUBMISSIONS As Integer = 192
    Public Const glng_R193_SSRS_RTI_EPS_PAYROLL_STATUS As Integer = 193
    Public Const glng_R194_SSRS_NVR_STATUS As Integer = 194
    Public Const glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED As Integer = 195
    Public Const glng_R196_FPS_SUBMISSION_DUE As Integer = 196
    Public Const glng_R197_SMP_FORECAST As Integer = 197
    Public Const glng_R198_EOY_DECLARATION As Integer = 198
    Public Const glng_R199_QUARTERLY_TAX_REPORT_2 As Integer = 199
    Public Const glng_R200_EYU_REPORT As Integer = 200
    
    ''' <summary>
    ''' Report numbering carries on past 200 without a break through to 221.
    ''' </summary>
    Public Const glng_R201_IRREGULAR_PAYMENT_REPORT As Integer = 201
    Public Const glng_R202_AUTO_ENROLMENT_STAGING_LIST As Integer = 202
    Public Const glng_R203_AUTO_ENROLMENT_EMPLOYEE_ASSESSMENT As Integer = 203
    Public Const glng_R204_AUTO_ENROLMENT_GENERALNOTICE_A As Integer = 204
    Public Const glng_R205_AUTO_ENROLMENT_LETTER_1 As Integer = 205
    Public Const glng_R206_AUTO_ENROLMENT_LETTER_2 As Integer = 206
    Public Const glng_R207_MERIT_PAYSLIP As Integer = 207
    Public Const glng_R208_AUTO_ENROLMENT_LETTER_1_NONPOSTPONEMENT As Integer = 208
    Public Const glng_R209_AUTO_ENROLMENT_ACTIVITY_HISTORY As Integer = 209
    Public Const glng_R210_AUTO_ENROLMENT_LETTER_2_NONPOSTPONEMENT As Integer = 210
    Public Const glng_R211_AUTO_ENROLMENT_LETTER_3_NONPOSTPONEMENT As Integer = 211
    Public Const glng_R212_AUTO_ENROLMENT_LETTER_4 As Integer = 212
    Public Const glng_R213_AUTO_ENROLMENT_COST_ANALYSIS As Integer = 213

    Public Const glng_R214_RTI_DECSTATUS As Integer = 214
    Public Const glng_R215_EMPLOYEE_PAY_ADVICE As Integer = 215
    Public Const glng_R216_RTI_FPS_DETAIL As Integer = 216
    Public Const glng_R217_INVOICE_MAIN As Integer = 217
    Public Const glng_R218_PAY_SPREADSHEET As Integer = 218
    Public Const glng_R219_BENEFITS_IN_KIND_SUMMARY As Integer = 219
    Public Const glng_R220_BENEFITS_IN_KIND_DETAIL As Integer = 220
    ''' <summary>
    ''' 221 is the highest report number here; glng_ADD_SORT_ORDER (999) lies above every glng_R
    ''' value.
    ''' </summary>
    Public Const glng_R221_AE_UPLIFT_EXCEPTION_REPORT As Integer = 221

    '====== Constant for Add Print Job ====
    Public Const glng_ADD_SORT_ORDER As Integer = 999
    
    '============ Group Report constants =============
    'Report descriptions - Column 1 starting at 0
    Public Const gstr_R01_COMPANY_DETAILS               As String = "Company Details"
    ''' <summary>
    ''' Descriptions are display text and are not unique. Payroll Labels is shared by R16 and R77,
    ''' Summary of Payments by R32 and R78, Company List by R106 and R146, and CIS Monthly Return by
    ''' R127 and R132. The dot-matrix payslip names are shared by R35/R92/R93 and R177/R176/R175.
    ''' Mapping a description back to a report number can therefore give more than one answer.
    ''' </summary>
    Public Const gstr_R02_DIVISIONS_LIST                As String = "Division List"
    Public Const gstr_R03_LOCATIONS_LIST                As String = "Locations List"
    Public Const gstr_R04_DEPARTMENTS_LIST              As String = "Departments List"
    ''' <summary>
    ''' The text ends in two spaces, which count in comparisons and in Len. A trimmed copy does not
    ''' compare equal to it.
    ''' </summary>
    Public Const gstr_R05_PAYMENTS_AND_DEDUCTIONS_LIST  As String = "Payments and Deductions List  "
    Public Const gstr_R06_NEW_EMPLOYEE_FORM             As String = "New Employee Form"
    Public Const gstr_R07_EMPLOYEE_RECORD_CARD          As String = "Employee Record Card"
    Public Const gstr_R08_EMPLOYEE_STATUS              As String = "Employee Status"
    
    'Report descriptions - Column 2
    Public Const gstr_R10_P11_NI_DEDUCTION_SHEET As String = "P11 NI Deduction Sheet"
    Public Const gstr_R11_P11_TAX_DEDUCTION_SHEET As String = "P11 Tax Deduction Sheet"
    Public Const gstr_R12_P11_SUMMARY_SHEET As String = "P11 Summary Sheet"
    Public Const gstr_R13_CALCULATION_AUDIT_REPORT As String = "Calculation Audit Report"
    Public Const gstr_R14_TAX_CREDITS_REPORT As String = "Tax Credits Report"
    ''' <summary>
    ''' Same text as gstr_PAYSLIP_TYPE_PAYSLIP. Most gstr_PAYSLIP_TYPE_ values repeat a report
    ''' description exactly like this (R35, R38, R39, R83, R92, R93, R107, R114, R120, R135, R139,
    ''' R149). Editing one side without the other breaks any equality test between them.
    ''' </summary>
    Public Const gstr_R15_PAYSLIPS As String = "Payslips QC01"
    Public Const gstr_R16_PAYROLL_LABELS As String = "Payroll Labels"
    Public Const gstr_R17_CASH_RECEIPT_LIST         As String = "Cash Receipt List"
    Public Const gstr_R18_IR_REMITTANCE_ARRAY       As String = "HMRC Remittance Report"
    
    'Report descriptions - Column 3
    Public Const gstr_R20_CHEQUE_LIST As String = "Cheque List"
    Public Const gstr_R21_BANK_GIROS As String = "Bank Giros"
    Public Const gstr_R22_BANK_GIRO_LIST As String = "Bank Giro List"
    Public Const gstr_R23_AUTOPAY_SUBMISSION As String = "Autopay Submission"
    Public Const gstr_R24_BACS_FILE_LISTING As String = "Bacs File Listing"
    Public Const gstr_R25_BOBS_LIST As String = "Bobs List"
    Public Const gstr_R26_COIN_ANALYSIS As String = "Coin Analysis"
    
    'Report descriptions - Column 4
    Public Const gstr_R27_PAYROLL_SUMMARY As String = "Payroll Summary"
    Public Const gstr_R28_PAYMENTS_AND_DEDUCTIONS_ANALYSIS As String = "Payments and Deductions Analysis"
    ''' <summary>
    ''' The text does not echo the identifier: R29_COMPANY_TOTALS is shown as GL Report, while the
    ''' text Company Totals belongs to R87. R87's query name is the same as R29's.
    ''' </summary>
    Public Const gstr_R29_COMPANY_TOTALS As String = "GL Report"
    
    'Report descriptions - Column 5
    Public Const gstr_R31_P14_P60S As String = "P14 P60s"
    Public Const gstr_R32_P35_CONT_SHEET As String = "Summary of Payments"
    Public Const gstr_R33_P45 As String = "P45"
    Public Const gstr_R34_PAYROLL_STATUS As String = "Payroll Status"
    
    'Report descriptions - Column 6
    Public Const gstr_R35_SECURITY_PAYSLIPS As String = "Security Payslip (Dot Matrix) QC33"
    Public Const gstr_R36_FAXPAY_LIST As String = "Faxpay List"
    Public Const gstr_R37_TELEPAY_LIST As String = "Telepay List"
    Public Const gstr_R38_ADDRESS_PAYSLIPS As String = "Address Payslips QC11"
    Public Const gstr_R39_PRESSURE_SEAL_PAYSLIPS As String = "Pressure Seal Payslip"
    
    'Report descriptions - Column 8
    Public Const gstr_R40_PENSIONS_SCHEME_TYPES         As String = "Pensions Scheme Type"
    Public Const gstr_R41_P45_CALCULATION_AUDIT_REPORT   As String = "P45 Calculation Audit Report"
    Public Const gstr_R43_RATES   As String = "Rates"
    Public Const gstr_R44_PAY_RATES   As String = "Pay Rates"
    Public Const gstr_R45_PAYFLOW                     As String = "Payflow"
    Public Const gstr_R46_DETAILED_DEC_BALANCE         As String = "Detailed Dec Balance"
    Public Const gstr_R47_DEC_BALANCE_SUMMARY          As String = "Dec Balance Summary"
    Public Const gstr_R48_USER_PRIVILEGES              As String = "User Privileges"
    Public Const gstr_R49_PAYMENT_SUMMARY              As String = "Payment Summary"
    Public Const gstr_R50_ANOMALIES                    As String = "Anomalies"
    Public Const gstr_R51_HOLIDAY                      As String = "Holiday"
    Public Const gstr_R52_TEMP_BULK_PAYMENT            As String = "Bulk Pay Amendment Audit Report"
    Public Const gstr_R53_TEMP_HOLIDAY_MAINTENANCE     As String = "Holiday Maintenance Audit Report"
    ''' <summary>
    ''' The bare word Payslip is the start of several other descriptions, so only an exact match
    ''' identifies this report. The payslip type constant for this family uses different text.
    ''' </summary>
    Public Const gstr_R54_PAYSLIPS_CYNETEC As String = "Payslip"
    Public Const gstr_R55_TEMP_TAX_CODE_UPLIFT As String = "Tax Code Uplift Audit Report"
    
   
    Public Const gstr_R57_DETAILED_AEO As String = "Detailed AEO"
    Public Const gstr_R58_AEO_SUMMARY As String = "AEO Summary"
    Public Const gstr_R59_AUDIT As String = "Audit Trail"
    Public Const gstr_R62_IMPORT_ANOMALY As String = "Import Anomaly"
    'Report description for Batch
    Public Const gstr_R63_BATCH As String = "Batch Summary"
    'Report descriptions - Column 60 ( below)
    Public Const gstr_R60_PENSION_DETAILS As String = "Pension  Details"
    ''' <summary>
    ''' Both texts have two spaces between the first two words, and any comparison or lookup must
    ''' reproduce them.
    ''' </summary>
    Public Const gstr_R61_PENSION_SUMMARY As String = "Pension  Summary YTD"
    
    
    'Report descriptions - Column Global
    Public Const gstr_R64_PAYSLIP_SUMMARY As String = "Payslip Summary"
    Public Const gstr_R65_PAYSLIP_SUMMARY_DIV_DEPT_LOC As String = "Reconciliation Report"
    Public Const gstr_R66_GL_EXPORT As String = "GL Export"
        
    'Report MSR descriptions + - Column 67 -74
    Public Const gstr_R67_AUTOMATED_PAYMENT_LIST As String = "Automated Payment List"
    Public Const gstr_R68_AUTOPAY_LIST As String = "AutoPay List"
    Public Const gstr_R69_EMPLOYEE_LIST As String = "Employee List"
    Public Const gstr_R70_BACS_AUTH As String = "BACS Authorisation"
    Public Const gstr_R71_HOLIDAY_CREDITS As String = "Holiday Credits"
   
    Public Const gstr_R72_AVERAGE_HOURS As String = "Average Hours"
    Public Const gstr_R73_DEPT_COSTING_SUMMARY As String = "Department Allocation by Employee"
    Public Const gstr_R74_DEPT_COSTING_TOTALS As String = "Employee Costing Detail"
    Public Const gstr_R75_EMPLOYEE_COST As String = "Employee Costing Summary"
    Public Const gstr_R76_EMPLOYEE_NOTES As String = "Employee Notes Report"
    Public Const gstr_R77_PAYROLL_LABELS_38MM As String = "Payroll Labels"
    Public Const gstr_R78_P35_SUMMARY As String = "Summary of Payments"
    Public Const gstr_R79_EMPLOYEE_ABSENCE As String = "Employee Absence By Date"
    
    'Report descriptions - CyneTec - ClearCalcTax
    Public Const gstr_R80_TAX_NI_YEAR_TO_DATE As String = "Tax NI Year to Date"
    Public Const gstr_R81_STATUTORY_YEAR_TO_DATE As String = "Statutory Year to Date"
    Public Const gstr_R82_IR_REMITTANCE As String = "HMRC Remittance"
    Public Const gstr_R83_PRESSURE_SEAL_PAYSLIP_OPHZ1 As String = "Pressure Seal Payslip OPHZ"
    Public Const gstr_R84_EMPLOYEE_ABSENCE_BY_TYPE As String = "Employee Absence By Type"
    Public Const gstr_R85_ABSENCE_BY_PAY_PERIOD As String = "Absence By Pay Period"
    Public Const gstr_R86_PENSION_SUMMARY_ORIGINAL As String = "Pension Summary"
    Public Const gstr_R87_COMPANY_TOTALS_NEW As String = "Company Totals"
    Public Const gstr_R88_DETAILED_HOLIDAY_CREDITS As String = "Detailed Holiday Credits"
    Public Const gstr_R89_EOY_VALIDATION As String = "EOY Validation"
    Public Const gstr_R90_EMPLOYEE_ADDRESS_LIST As String = "Employee Address List"
    Public Const gstr_R91_P60 As String = "P60"
    Public Const gstr_R92_SAGE_SECURITY_PAYSLIP As String = "Sage Style Security (Dot Matrix) SE33"
    Public Const gstr_R93_SAGE_SECURITY_ADDRESS_PAYSLIP As String = "Sage Style Address (Dot Matrix) SE37"
    Public Const gstr_R94_DEPARTMENT_COST_TOTAL As String = "Department Cost Report"
    Public Const gstr_R95_P45_TAX_NI_YTD As String = "P45 Tax NI Year to Date"
    Public Const gstr_R96_EMPLOYEE_DETAILS_LIST As String = "Employee Details List"
    Public Const gstr_R97_HOLIDAY_CREDITS_SUMMARY As String = "Holiday Credit Summary"
    Public Const gstr_R98_TAX_CREDITS_DETAIL As String = "Tax Credit Details"
    Public Const gstr_R99_NEW_EMPLOYEES As String = "New Employees"
    Public Const gstr_R100_PAY_HISTORY As String = "Pay History"
    Public Const gstr_R101_TAX_YTD As String = "Tax YTD"
    Public Const gstr_R102_NI_YTD As String = "NI YTD"
    Public Const gstr_R103_PENSION_YTD As String = "Pension YTD"
    Public Const gstr_R104_WFTC_SLOAN_YTD As String = "Tax Credits and Student Loan YTD"
    Public Const gstr_R105_PAYMENTS_LIST As String = "Payments List"
    Public Const gstr_R106_COMPANY_LIST As String = "Company List"
    Public Const gstr_R107_MAILER_PAYSLIP As String = "Master Mailer"
    Public Const gstr_R108_IR_BACS As String = "HMRC BACS"
    Public Const gstr_R109_FBI_P35 As String = "P35 Details"
    Public Const gstr_R110_EOY_STATUS As String = "EOY Status"
    Public Const gstr_R111_P38A_DETAILS As String = "P38A Details"
    Public Const gstr_R112_P38A_STATUS As String = "P38A Status"
    Public Const gstr_R113_EMPLOYEE_EMAIL As String = "Employee Email"
    Public Const gstr_R114_MULTI_PERIOD_PAYLSIP As String = "Multi Period Payslip"
    Public Const gstr_R115_STATUS_P45_PART_1 As String = "P45 Part 1 Status Report"
    Public Const gstr_R116_STATUS_P45_PART_3 As String = "P45 Part 3 Status Report"
    Public Const gstr_R117_STATUS_P46 As String = "P46 Status Report"
    Public Const gstr_R118_USER_DEFINED_LABELS As String = "User Defined Labels"
    Public Const gstr_R119_STATUS_WNU As String = "WNU Status Report"
    Public Const gstr_R120_JSA_MONTHLY As String = "Custom Monthly Payslip"
   
    Public Const gstr_R121_AUDIT_COMPANY_IMPORT As String = ""
    Public Const gstr_R122_P60_PRESSURE_SEAL As String = "P60 Pressure Seal"
    Public Const gstr_R123_SELF_SEAL_PAYSLIP_MAILER_QC21 As String = "Self Seal Payslip Mailer QC21"
    Public Const gstr_R124_P38A_DECLARATION As String = "P38A Declaration"
    Public Const gstr_R125_FBI_RESPONSE As String = "FBI Response Messages"
   
    Public Const gstr_R127_CIS_MONTHLY_RETURN As String = "CIS Monthly Return"
    Public Const gstr_R128_CIS_VERIFICATION As String = "Subcontractor Details"
    Public Const gstr_R129_STATUS_MONTHLY_RETURN As String = "CIS Monthly Return Status Report"
    Public Const gstr_R130_STATUS_VERIFICATION As String = "CIS Verification Status Report"
    Public Const gstr_R131_JOB_COSTING As String = "Job Costing"
    Public Const gstr_R132_CIS_DECLARATIONS As String = "CIS Monthly Return"
    Public Const gstr_R133_CIS_DED_STAT As String = "CIS Deduction Statements"
    
    Public Const gstr_R134_CERIDIAN_PAYSLIP As String = "Pressure Seal 12X377SZ" 'QPAY - 2133
    Public Const gstr_R135_PAYSLIP_CHEQUE As String = "Payslip Cheque"
    Public Const gstr_R136_RETENTION As String = "Retention"
    Public Const gstr_R137_RETENTION_SUMMARY As String = "Retention Summary"
    Public Const gstr_R138_RETENTION_DETAIL As String = "Retention Detail"
    Public Const gstr_R139_UMBRELLA_PAYLSIP As String = "Umbrella Payslip"
    Public Const gstr_R140_TAX_CODE_EXCEPTIONS As String = "Tax Code Exception"
    Public Const gstr_R141_SALARY_CODE_EXCEPTIONS As String = "Salary Exception"
    Public Const gstr_R142_NI_CODE_EXCEPTIONS As String = "NI Code Exception"
    Public Const gstr_R143_PAY_CODE_EXCEPTIONS As String = "Pay Exception"
    Public Const gstr_R144_FUND_DED_PAY As String = "Funding, Deductions and Payments"
    Public Const gstr_R145_P46 As String = "P46"
    Public Const gstr_R146_GLOBAL_COMPANY_LIST As String = "Company List"
    Public Const gstr_R147_GL_CODE As String = "GL Code"
    Public Const gstr_R148_BULK_EMP_ADD_DED As String = "Bulk Employee Addition Deduction Audit"
    Public Const gstr_R149_PAYSLIP_CL_95 As String = "Payslip CL 95"
    
    Public Const gstr_R150_NEW_EMPLOYEE_RECORD_CARD As String = "New Employees Record Card"
    Public Const gstr_R151_LEAVER_EMPLOYEE_RECORD_CARD As String = "Leaver Employees Record Card"
    
    Public Const gstr_R152_MESSAGE_RECEIPT_UNMATCHED_COMPANY As String = "Message Receipt Anomaly by Company"
    Public Const gstr_R153_MESSAGE_RECEIPT_UNMATCHED_EMPLOYEE As String = "Message Receipt Anomaly by Employee"
    Public Const gstr_R154_MESSAGE_RECEIPT_P6 As String = "Message Receipt P6"
    Public Const gstr_R155_MESSAGE_RECEIPT_P9 As String = "Message Receipt P9"
    Public Const gstr_R156_MESSAGE_RECEIPT_SL1 As String = "Message Receipt Student Loan 1"
    Public Const gstr_R157_MESSAGE_RECEIPT_SL2 As String = "Message Receipt Student Loan 2"
    Public Const gstr_R158_MESSAGE_RECEIPT_NOTIFICATIONS As String = "Message Receipt Notifications"
    Public Const gstr_R159_CYPHER_SEAL_PAYSLIP As String = "Cypher Seal Payslip"
    Public Const gstr_R160_PAYSLIP_NO_EMAIL As String = "Payslips Not Emailed"
    
    Public Const gstr_R161_P60_HAND_SEAL As String = "P60 Hand Seal (PS60)"
    Public Const gstr_R162_P60_PRESSURE_SEAL As String = "P60 Pressure Seal (PS66)"
    Public Const gstr_R163_P45_PLAIN_PAPER As String = "P45 Plain Paper"
    Public Const gstr_R164_P46_EX_PAT As String = "P46 Ex-Pat"
    Public Const gstr_R165_P46_EX_PAT_STATUS As String = "P46 Ex-Pat Status"
    Public Const gstr_R166_NI_NUMBER_EXCEPTION As String = "NI DOB Exception"
    Public Const gstr_R167_PAYSLIP_FANFOLD As String = "10 x 6 Fanfold"
    Public Const gstr_R168_START_DOC_NOT_RECEIVED As String = "Start Document not Received"
    Public Const gstr_R169_P46_PENSION_STATUS  As String = "P46 Pension Status"
    Public Const gstr_R170_EMPLOYER_LIABILITY As String = "Employer Liability"
    Public Const gstr_R171_MACHINE_SEAL As String = "Machine Seal Payslip Mailer QC99"
    Public Const gstr_R172_ELECTRONIC_P60 As String = "Electronic P60"
    Public Const gstr_R173_PDV_CHANGES As String = "PDV Changes"
    Public Const gstr_R174_ER_COPY_DETAILS As String = "Employer copy of EOY details filed online"

    ''' <summary>
    ''' These three reuse the texts of R93, R92 and R35 respectively, while their report numbers and
    ''' query names differ. The description alone therefore cannot tell the two sets apart.
    ''' </summary>
    Public Const gstr_R175_SSRS_SAGE_SECURITY_ADDRESS_PAYSLIP As String = "Sage Style Address (Dot Matrix) SE37"
    Public Const gstr_R176_SSRS_SAGE_SECURITY_PAYSLIP As String = "Sage Style Security (Dot Matrix) SE33"
    Public Const gstr_R177_SSRS_SECURITY_PAYSLIP As String = "Security Payslip (Dot Matrix) QC33"
    Public Const gstr_R178_CMEC_DEO As String = "CMEC DEO Report"

    Public Const gstr_R190_HMRC_PAYMENTS_EXPORT As String = "HMRC Payments Export"
    Public Const gstr_R191_SSRS_RTI_FPS_SUBMISSIONS As String = "FPS Submissions"
    Public Const gstr_R192_SSRS_RTI_EPS_SUBMISSIONS As String = "EPS Submissions"
    Public Const gstr_R193_SSRS_RTI_EPS_PAYROLL_STATUS As String = "EPS Payroll Status"
   
    Public Const gstr_R200_EYU_REPORT As String = "EYU Report"
    Public Const gstr_R215_EMPLOYEE_PAY_ADVICE As String = "Employee Pay Advice"

    Public Const gstr_R209_AUTO_ENROLMENT_ACTIVITY_HISTORY As String = "Auto Enrolment Pay Period Activity"

    Public Const gstr_R217_INVOICE_MAIN As String = "Invoice"
    Public Const gstr_R218_PAY_SPREADSHEET As String = "Pay Spreadsheet"

    '====== Constants for Sub-Query names ===================================================================

    'sub queries to var for Payslip
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_ADDITIONS As String = "qryReportCompanyTotalsAdditions"
    ''' <summary>
    ''' Sub-query names are held in one place, so a renamed object needs only this value changed.
    ''' Several names below hold identical text under different identifiers.
    ''' </summary>
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_DEDUCTIONS As String = "qryReportCompanyTotalsDeductions"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_DEPARTMENT_ADDITIONS As String = "qryReportCompanyTotalsDepartmentAdditions"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_DEPARTMENT_DEDUCTIONS As String = "qryReportCompanyTotalsDepartmentDeductions"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_DEPARTMENT_PAYMENT_METHOD As String = "qryReportCompanyTotalsDepartmentPaymentMethod"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_PAYMENT_METHOD As String = "qryReportCompanyTotalsPaymentMethod"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_DEPARTMENT_AEO As String = "qryReportCompanyTotalsDeptAEO"
    Public Const gstr_QRY_SUB_COMPANY_TOTALS_AEO As String = "qryReportCompanyTotalsAEO"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_BASIC_PAY As String = "qryReportPaymentDeductionAnalysisBasicPay"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_SSP As String = "qryReportPaymentDeductionAnalysisSSP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_SMP As String = "qryReportPaymentDeductionAnalysisSMP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_SAP As String = "qryReportPaymentDeductionAnalysisSAP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_SPP As String = "qryReportPaymentDeductionAnalysisSPP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_ADDITIONAL As String = "qryReportPaymentDeductionAnalysisAdditional"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_STUDENT_LOAN As String = "qryReportPaymentDeductionAnalysisStudentLoan"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_ASPP As String = "qryReportPaymentDeductionAnalysisASPP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_SHPP As String = "qryReportPaymentDeductionAnalysisSHPP"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_TAX_CREDITS As String = "qryReportPaymentDeductionAnalysisTaxCredits"
    ''' <summary>
    ''' From here the sub-query constants omit As String. With no As clause, a Const takes the type
    ''' of its initialising expression, which is a string literal in each case.
    ''' </summary>
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS = "qryReportPayslipDeductions"
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS_TOTAL = "qryReportPayslipDeductionsTotal"
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS_UNION1 = "qryReportPayslipDeductionsUnion1"
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS_TOTAL_UNION1 = "qryReportPayslipDeductionsTotalUnion1"
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS_UNION2 = "qryReportPayslipDeductionsUnion2"
    Public Const gstr_QRY_SUB_PAYSLIP_DEDUCTIONS_TOTAL_UNION2 = "qryReportPayslipDeductionsTotalUnion2"
    
    Public Const gstr_QRY_SUB_ADDRESS_PAYSLIP_DEDUCTIONS = "qryReportAddressPayslipDeductions"
    ''' <summary>
    ''' The identifiers spell PRESSUE while the values spell Pressure. Search by the identifier
    ''' spelling when looking for uses.
    ''' </summary>
    Public Const gstr_QRY_SUB_PRESSUE_SEAL_PAYSLIP_DEDUCTIONS = "qryReportPressureSealPayslipDeductions"
    Public Const gstr_QRY_SUB_SECURITY_PAYSLIP_DEDUCTIONS = "qryReportSecurityPayslipDeductions"
    Public Const gstr_QRY_SUB_PAYSLIP_PAYMENTS = "qryReportPayslipPayments"
    Public Const gstr_QRY_SUB_PAYSLIP_PAYMENTS_TOTAL = "qryReportPayslipPaymentsTotal"
    Public Const gstr_QRY_SUB_ADDRESS_PAYSLIP_PAYMENTS = "qryReportAddressPayslipPayments"
    Public Const gstr_QRY_SUB_PRESSUE_SEAL_PAYSLIP_PAYMENTS = "qryReportPressureSealPayslipPayments"
    Public Const gstr_QRY_SUB_SECURITY_PAYSLIP_PAYMENTS = "qryReportSecurityPayslipPayments"
    Public Const gstr_QRY_SUB_PAYSLIP_PENSIONS = "qryReportPayslipPensions"
    Public Const gstr_QRY_SUB_PAYSLIP_PENSIONS_ER = "qryReportPayslipPensionER"
    Public Const gstr_QRY_SUB_PAYSLIP_PENSIONS_TOTAL = "qryReportPayslipPensionsTotal"
   
    Public Const gstr_QRY_SUB_ADDRESS_PAYSLIP_PENSIONS = "qryReportAddressPayslipPensions"
    Public Const gstr_QRY_SUB_PRESSUE_SEAL_PAYSLIP_PENSIONS = "qryReportPressureSealPayslipPensions"
    Public Const gstr_QRY_SUB_SECURITY_PAYSLIP_PENSIONS = "qryReportSecurityPayslipPensions"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_ADDITIONAL_UNION1 = "qryReportPaymentDeductionAnalysisAdditionalUnion1"
    Public Const gstr_QRY_SUB_PAY_AND_DED_ANALYSIS_ADDITIONAL_UNION2 = "qryReportPaymentDeductionAnalysisAdditionalUnion2"

    'Calc Audit
    Public Const gstr_QRY_SUB_CALC_AUDIT_DEDUCTIONS = "qryReportCalcAuditDeductions"
    ''' <summary>
    ''' The first two calc-audit names use the short CalcAudit form and the pension pair the long
    ''' CalculationAudit form. These are the same two forms seen in
    ''' gstr_QRY_R13_CALC_AUDIT_REPORT_OLD_NAME and gstr_QRY_R13_CALCULATION_AUDIT_REPORT.
    ''' </summary>
    Public Const gstr_QRY_SUB_CALC_AUDIT_PAYMENTS = "qryReportCalcAuditPayments"
    Public Const gstr_QRY_SUB_CALC_AUDIT_EE_PENSION = "qryReportCalculationAuditEmployeePensions"
    Public Const gstr_QRY_SUB_CALC_AUDIT_ER_PENSION = "qryReportCalculationAuditEmployerPensions"
    
    'P14P60 NI
    Public Const gstr_QRY_SUB_P14P60_NI_NOMATCH As String = "qryReportP14P60NINoMatch"
    ''' <summary>
    ''' The NoMatch, Union1, Union2 and combined P14P60 NI names form one set. The criteria codes
    ''' gstr_EMPLOYEE_P14P60_UNION1, gstr_EMPLOYEE_P14P60_UNION2 and gStr_COMPANY_P14P60_UNION2
    ''' carry the same UNION numbering.
    ''' </summary>
    Public Const gstr_QRY_SUB_P14P60_NI_UNION1 As String = "qryReportP14P60NIUnion1"
    Public Const gstr_QRY_SUB_P14P60_NI_UNION2 As String = "qryReportP14P60NIUnion2"
    Public Const gstr_QRY_SUB_P14P60NI As String = "qryReportP14P60NI"
    
    'BACS List
    Public Const gstr_QRY_SUB_BACS_LIST_DEDUCTIONS As String = "qryReportBACSListDeductions"
    Public Const gstr_QRY_SUB_PAYSLIP_BACS As String = "qryReportPayslipBacsList"
    Public Const gstr_QRY_SUB_PAYSLIP_BACS_TOTALS As String = "qryReportPayslipBacsListTotals"
    'Bacs Auth
    Public Const gstr_QRY_SUB_PAYSLIP_PAY_METHOD As String = "qryReportPayslipPaymethod"
    ''' <summary>
    ''' Differs from gstr_QRY_R135_PAYSLIP_CHEQUE only by that name's trailing 2, so the two
    ''' constants name different objects.
    ''' </summary>
    Public Const gstr_QRY_SUB_PAYSLIP_CHEQUE As String = "qryReportPayslipCheque"
     
    Public Const gstr_QRY_SUB_BACS_AUTH As String = "qryReportSubBacsAuth"

    'P11NI
    Public Const gstr_QRY_SUB_P11_NI_SUB As String = "qryReportP11NISub"

    'Pressure Seal
    Public Const gstr_QRY_SUB_PRESSURE_SEAL_PAYSLIP_GP As String = "qryReportPressureSealPayslipGP"
    Public Const gstr_QRY_SUB_PRESSURE_SEAL_PAYSLIP_GP_SP As String = "qryReportPressureSealPayslipGPSP"
    Public Const gstr_QRY_SUB_PRESSURE_SEAL_PAYSLIP_REFUND As String = "qryReportPressureSealPayslipRefund"
    ''' <summary>
    ''' The value spells Pressureseal with a lower-case s, unlike the other names here. A
    ''' case-sensitive lookup must use it exactly as written.
    ''' </summary>
    Public Const gstr_QRY_SUB_PRESSURE_SEAL_PAYSLIP_TOTAL_PENSION As String = "qryReportPressuresealPayslipTotalPension"

    'TaxNI YTD
    Public Const gstr_QRY_SUB_TAX_NI_YEAR_TO_DATE_NI As String = "qryReportTaxNIYearToDateNI"
   
    'Pension YTD
    Public Const gstr_QRY_REPORT_COMPANY_TOTALS_GL_CODE As String = "qryReportCompanyTotalsGLCode"
    Public Const gstr_QRY_SUB_PENSION_SUMMARY_YTD As String = "qryReportPensionSummaryYearToDate"
    
    'P60NI
    Public Const gstr_QRY_SUB_P60_NI_NOMATCH As String = "qryReportP60NINoMatch"
    ''' <summary>
    ''' Same four-part pattern as the P14P60 NI names (NoMatch, Union1, Union2, combined), with P60
    ''' in place of P14P60.
    ''' </summary>
    Public Const gstr_QRY_SUB_P60_NI_UNION1 As String = "qryReportP60NIUnion1"
    Public Const gstr_QRY_SUB_P60_NI_UNION2 As String = "qryReportP60NIUnion2"
    Public Const gstr_QRY_SUB_P60NI As String = "qryReportP60NI"
    
    'SAGE STYLE Scotish  payslibs
    Public Const gstr_QRY_SUB_SAGE_SECURITY_PAYSLIP_PAYMENTS As String = "qryReportSAGESecurityPayslipPayments"
    Public Const gstr_QRY_SUB_SAGE_SECURITY_PAYSLIP_PENSIONS As String = "qryReportSAGESecurityPayslipPensions"
    
    ''' <summary>
    ''' The address-payslip sub-query values are the same texts as the security-payslip ones just
    ''' above, so both payslip styles read the same two objects.
    ''' </summary>
    Public Const gstr_QRY_SUB_SAGE_SECURITY_ADDRESS_PAYSLIP_PAYMENTS As String = "qryReportSAGESecurityPayslipPayments"
    Public Const gstr_QRY_SUB_SAGE_SECURITY_ADDRESS_PAYSLIP_PENSIONS As String = "qryReportSAGESecurityPayslipPensions"
    
    'IR Remittance
    Public Const gstr_QRY_SUB_IR_REMITTANCE As String = "qryReportIRRemSub"
    Public Const gstr_QRY_SUB_IR_REMITTANCE_IR_RETURNS As String = "qryReportIRRemittanceIRReturns"
    Public Const gstr_QRY_SUB_IR_REMITTANCE_IR_PAYMENTS As String = "qryReportIRRemittanceIRPayments"
    Public Const gstr_QRY_SUB_IR_REMITTANCE_TAX_NI As String = "qryReportIRRemittanceTaxNI"
    
    'Company Totals
    Public Const gstr_QRY_SUB_COMPANY_DETAILS_MONTH_END As String = "qryReportCompanyDetailsMonthEnd"
    Public Const gstr_QRY_SUB_COMPANY_DETAILS_MONTH_PAYSLIP_DATE As String = "qryReportCompanyDetailsMonthPayslipDate"
    Public Const gstr_QRY_SUB_COMPANY_DETAILS_WEEK_END As String = "qryReportCompanyDetailsWeekEnd"
    Public Const gstr_QRY_SUB_COMPANY_DETAILS_WEEK_PAYSLIP_DATE As String = "qryReportCompanyDetailsWeekPayslipDate"
    Public Const gstr_QRY_REPORT_COMPANY_TOTALS_PAY_ADDITIONS As String = "qryReportCompanyTotalsPayAdditions"
    Public Const gstr_QRY_REPORT_COMPANY_TOTALS_PAY_DEDUCTIONS As String = "qryReportCompanyTotalsPayDeductions"
    Public Const gstr_QRY_REPORT_COMPANY_TOTALS_PAY_AEOS As String = "qryReportCompanyTotalsPayAEOs"
    Public Const gstr_QRY_REPORT_COMPANY_TOTALS_PAY_METHOD As String = "qryReportCompanyTotalsPayMethod"
    
    'Bacs Auth
    Public Const gstr_QRY_REPORT_BACS_AUTH_TWO_WEEKS As String = "qryReportBacsAuthTwoWeeks"
    Public Const gstr_QRY_REPORT_BACS_AUTH_FOUR_WEEKS As String = "qryReportBacsAuthFourWeeks"
    Public Const gstr_QRY_REPORT_BACS_AUTH_WEEKS As String = "qryReportBacsAuthWeeks"
    Public Const gstr_QRY_REPORT_BACS_AUTH_MONTHS As String = "qryReportBacsAuthMonths"
    ''' <summary>
    ''' Same value as gstr_QRY_SUB_PAYSLIP_BACS_TOTALS: two identifiers for one object.
    ''' </summary>
    Public Const gstr_QRY_REPORT_PAYSLIP_SUMMARY_BACS_TOTAL As String = "qryReportPayslipBacsListTotals"
  
    'Dept Sub
    Public Const gstr_QRY_REPORT_DEPT_COSTING_ADDITIONS As String = "qryReportDeptCostingAdditions"
    Public Const gstr_QRY_REPORT_DEPT_COSTING_AEO As String = "qryReportDeptCostingAEO"
    Public Const gstr_QRY_REPORT_DEPT_COSTING_DEDUCTIONS As String = "qryReportDeptCostingDeductions"
    Public Const gstr_QRY_REPORT_DEPT_COSTING_PAYMENT_METHOD As String = "qryReportDeptCostingPaymentMethod"
    
    'Department Cost Total
    Public Const gstr_QRY_REPORT_DEPARTMENT_COST_ADDITIONS As String = "qryReportDepartmentCostTotalAdditions"
    ''' <summary>
    ''' Both the department-costing set and this department-cost-total set follow the four-part
    ''' split of the company-totals sub-queries: additions, AEO, deductions and payment method.
    ''' </summary>
    Public Const gstr_QRY_REPORT_DEPARTMENT_COST_AEO As String = "qryReportDepartmentCostTotalAEO"
    Public Const gstr_QRY_REPORT_DEPARTMENT_COST_DEDUCTIONS As String = "qryReportDepartmentCostTotalDeductions"
    Public Const gstr_QRY_REPORT_DEPARTMENT_COST_PAYMENT_METHOD As String = "qryReportDepartmentCostTotalPaymentMethod"
 
    'Average Hours
    Public Const gstr_QRY_REPORT_AVERAGE_HOURS_ADD_DED As String = "qryReportAverageHoursAddDed"
    Public Const gstr_QRY_REPORT_AVERAGE_HOURS_PAY As String = "qryReportAverageHoursPay"
    Public Const gstr_QRY_REPORT_AVERAGE_HOURS_LAST_YEAR_PAY As String = "qryReportAverageHoursLastYearPay"
   
    'P45 Tax NI
    Public Const gstr_QRY_REPORT_P45_TAX_NI_YTD_NI As String = "qryReportP45TaxNIYTDNI"

    'Fan Fold
    Public Const gstr_QRY_PAYSLIP_FANFOLD_PENSION As String = "qryReportPayslipFanfoldPension"
    Public Const gstr_QRY_PAYSLIP_FANFOLD_SSP As String = "qryReportPayslipFanfoldSSP"
    
    'Pay Spreadsheet
    Public Const gstr_QRY_PAY_ADDITION_DEDUCTION_SS As String = "qryPayAdditionDeductionSS"
    ''' <summary>
    ''' The spreadsheet names use a qryPay…SS pattern without the Report part, as do
    ''' gstr_QRY_PAY_HOLIDAY_SS and the P11 combo names below.
    ''' </summary>
    Public Const gstr_QRY_PAY_AEO_SS As String = "qryPayAEOSS"
    Public Const gstr_QRY_PAY_PENSION_SS As String = "qryPayPensionSS"
    Public Const gstr_QRY_PAY_SS As String = "qryPaySS"
    Public Const gstr_QRY_PAY_NI_SS As String = "qryPayNISS"
   
    'Holiday Credits Summary
    Public Const gstr_QRY_REPORT_HOLIDAY_CREDITS_SUMMARY_SUB As String = "qryReportHolidayCreditsSummarySub"
    Public Const gstr_QRY_PAY_HOLIDAY_SS As String = "qryPayHolidaySS"
    
    'P11 Combo
    Public Const gstr_QRY_P11_COMBO_PAY As String = "qryP11ComboSSPay"
    Public Const gstr_QRY_P11_COMBO_PAY_NI As String = "qryP11ComboSSPayNI"

    'JSA
    Public Const gstr_QRY_SUB_JSA_PAYSLIP_SUMMARY As String = "qryReportJSAPayslipSummary"
    Public Const gstr_QRY_SUB_JSA_3_MONTH_SUMMARY As String = "qryReportJSA3MonthSummary"
    Public Const gstr_QRY_SUB_JSA_EOY_TOTAL As String = "qryReportJSAEOYTotal"
    Public Const gstr_QRY_SUB_JSA_PAYSLIP_THIS_PERIOD As String = "qryReportJSAPayslipThisPeriod"
    'P35 Summary
    Public Const gstr_QRY_SUB_P35_SUMMARY_CT_TAX As String = "qryReportP35SummaryCTTax"
    'GL Code
    Public Const gstr_QRY_GL_CODE_PAY_ADDITIONS As String = "qryReportGLCodePayAdditions"
    Public Const gstr_QRY_GL_CODE_PAY_DEDUCTIONS As String = "qryReportGLCodePayDeductions"
    'Export CSV
    Public Const gstr_QRY_EXPORT_ADDITION_DEDUCTION_CSV As String = "qryExportAdditionDeductionCSV"
    ''' <summary>
    ''' Each gstr_QRY_EXPORT_…_CSV query pairs with a gstr_QRY_EXPORT_…_FILE constant further down
    ''' that names its output file. There are nine pairs, from ADDITION_DEDUCTION to EMPLOYEE_AEO.
    ''' The MAX_PAY, SUM, YTD and pension sub-export names have no file partner.
    ''' </summary>
    Public Const gstr_QRY_EXPORT_EMPLOYEE_ADDITION_DEDUCTION_CSV As String = "qryExportEmployeeAdditionDeductionCSV"
    Public Const gstr_QRY_EXPORT_COMPANY_CSV As String = "qryExportCompanyCSV"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_CSV As String = "qryExportEmployeeCSV"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_BF_CSV As String = "qryExportEmployeeBFCSV"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_BF_NI_CSV As String = "qryExportEmployeeBFNICSV"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_PENSION_CSV As String = "qryExportEmployeePensionCSV"
    Public Const gstr_QRY_EXPORT_PENSION_CSV As String = "qryExportPensionCSV"
    ''' <summary>
    ''' The identifier ends in CSV but the value does not, unlike the other export query names in
    ''' this group.
    ''' </summary>
    Public Const gstr_QRY_EXPORT_EMPLOYEE_AEO_CSV As String = "qryExportEmployeeAEO"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_MAX_PAY As String = "qryExportEmployeeMaxPay"
    ''' <summary>
    ''' The value lacks the qry prefix that its neighbours carry, so a search for qry-prefixed names
    ''' misses it.
    ''' </summary>
    Public Const gstr_QRY_EXPORT_EMPLOYEE_SUM As String = "ExportEmployeeSum"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_YTD As String = "qryExportEmployeeYTD"
    Public Const gstr_QRY_EXPORT_PENSION_SUB_EXPORT As String = "qryReportPenSubExport"
    Public Const gstr_QRY_EXPORT_PENSION_SCHEME_COUNT As String = "qryReportPenSchemeCount"
    
    'Gross to Net
    Public Const gstr_QRY_EXPORT_COMPARE_GROSS_NET As String = "qryReportCompareGrossNet"
    
    'Macpro
    Public Const gstr_QRY_MAC_PRO_AEO As String = "qryReportMacProAEO"
    Public Const gstr_QRY_MAC_PRO_DED As String = "qryReportMacProDed"
    ''' <summary>
    ''' These five values reappear under gstr_QRY_PAYSLIP_MAC_PRO_ further down. This payments value
    ''' is spelled Macpro with a lower-case p, while the later copy uses MacPro. The two are equal
    ''' only under a case-insensitive comparison.
    ''' </summary>
    Public Const gstr_QRY_MAC_PRO_PAYMENTS As String = "qryReportMacproPayments"
    Public Const gstr_QRY_MAC_PRO_SUM_AEO As String = "qryReportMacProSumAEO"
    Public Const gstr_QRY_MAC_PRO_NON_TAX_ADD As String = "qryReportMacProNonTaxAdd"
    
    'Pension YTD
    Public Const gstr_QRY_PENSION_YTD_SUB As String = "qryReportPensionYTDSub"
    
    'Job Costing
    'Also need to add line 19-23 in Global menu Route to display the query
    Public Const gstr_QRY_JOB_COSTING_EMPLOYEE As String = "qryReportJobCostingEmployee"
    Public Const gstr_QRY_JOB_COSTING_WITHOUT_MATCHING As String = "qryReportJobCostingWithoutMatching"
    Public Const gstr_QRY_JOB_COSTING_CALC_GP As String = "qryReportJobCostingCalcGP"
    
    'CIS Monthly
    Public Const gstr_QRY_CIS_DED_STAT_SUB As String = "qryReportCisDedStatSub"
    'Select query for the maximum pay week/month by company
    Public Const gstr_QRY_SELECT_MAXPAYWM As String = "qrySelectMaxPayWMByCompany"
    '========== Constant Query file name for Export CSV full queries ================
    Public Const gstr_QRY_EXPORT_ADDITION_DEDUCTION_FILE As String = "AdditionDeduction.csv"
    ''' <summary>
    ''' Plain file names with a .csv extension and no folder. Each matches the middle of its export
    ''' query partner's identifier, for example EMPLOYEE_BF pairs with EmployeeBF.csv.
    ''' </summary>
    Public Const gstr_QRY_EXPORT_EMPLOYEE_ADDITION_DEDUCTION_FILE As String = "EmployeeAdditionDeduction.csv"
    Public Const gstr_QRY_EXPORT_COMPANY_FILE As String = "Company.csv"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_FILE As String = "Employee.csv"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_BF_FILE As String = "EmployeeBF.csv"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_BF_NI_FILE As String = "EmployeeBFNI.csv"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_PENSION_FILE As String = "EmployeePension.csv"
    Public Const gstr_QRY_EXPORT_PENSION_FILE As String = "Pension.csv"
    Public Const gstr_QRY_EXPORT_EMPLOYEE_AEO_FILE As String = "EmployeeAEO.csv"
    '---------------------------------------------------------------------------------------------------
    Public Const gstr_QRY_EXPORT_EMPLOYEE_YTD_CSV As String = "Employee YTD Export "
    
    '================ Queries for Mac Pro (CyneTec) Payslip (old data report)
    'Mac Pro Payslip Sub
    Public Const gstr_QRY_PAYSLIP_MAC_PRO_AEO As String = "qryReportMacProAEO"
    Public Const gstr_QRY_PAYSLIP_MAC_PRO_DED As String = "qryReportMacProDed"
    Public Const gstr_QRY_PAYSLIP_MAC_PRO_NON_TAX_ADD As String = "qryReportMacProNonTaxAdd"
    Public Const gstr_QRY_PAYSLIP_MAC_PRO_PAYMENTS As String = "qryReportMacProPayments"
    Public Const gstr_QRY_PAYSLIP_MAC_PRO_SUM_AEO As String = "qryReportMacProSumAEO"
    
    '===========  Only query name for R01 - R121, to change changed query name for R120 and R201 =========
    '  Constants for company details
    Public Const gstr_QRY_R01_COMPANY_DETAILS As String = "qryReportCompanyDetails"
    Public Const gstr_QRY_R02_DIVISIONS_LIST As String = "qryReportDivisionsList"
    Public Const gstr_QRY_R03_LOCATIONS_LIST As String = "qryReportLocationsList"
    Public Const gstr_QRY_R04_DEPARTMENTS_LIST As String = "qryReportDepartmentsList"
    Public Const gstr_QRY_R05_PAYMENTS_AND_DEDUCTIONS_LIST As String = "qryReportPaymentsDeductionsList"
    Public Const gstr_QRY_R06_NEW_EMPLOYEE_FORM As String = "qryReportNewEmployeeForm"
    Public Const gstr_QRY_R07_EMPLOYEE_RECORD_CARD As String = "qryReportEmployeeRecordCard"
    Public Const gstr_QRY_R08_EMPLOYEE_STATUS As String = "qryReportEmployeeStatus"
    Public Const gstr_QRY_R10_P11_NI_DEDUCTION_SHEET As String = "qryReportP11NI"
    Public Const gstr_QRY_R11_P11_TAX_DEDUCTION_SHEET As String = "qryReportP11Tax"
    Public Const gstr_QRY_R12_P11_SUMMARY_SHEET As String = "qryReportP11Combo"
    Public Const gstr_QRY_R13_CALCULATION_AUDIT_REPORT As String = "qryReportCalculationAudit"
    ''' <summary>
    ''' A second query name for R13 alongside gstr_QRY_R13_CALCULATION_AUDIT_REPORT. It uses the
    ''' short CalcAudit form also seen in the calc-audit sub-queries.
    ''' </summary>
    Public Const gstr_QRY_R13_CALC_AUDIT_REPORT_OLD_NAME As String = "qryReportCalcAudit"
    Public Const gstr_QRY_R14_TAX_CREDITS_REPORT As String = "qryReportTaxCredits"
    Public Const gstr_QRY_R15_PAYSLIPS As String = "qryReportPayslip"
   
    Public Const gstr_QRY_R16_PAYROLL_LABELS As String = "qryReportPayrollLabels"
    Public Const gstr_QRY_R17_CASH_RECEIPT_LIST         As String = "qryReportCashReceiptList"
    Public Const gstr_QRY_R18_IR_REMITTANCE_ARRAY       As String = "qryReportIRRemittanceArray"
    Public Const gstr_QRY_R20_CHEQUE_LIST As String = "qryReportChequeList"
    Public Const gstr_QRY_R21_BANK_GIROS As String = "qryReportGiros"
    Public Const gstr_QRY_R22_BANK_GIRO_LIST As String = "qryReportGiroList"
    ''' <summary>
    ''' Several reports share one query object. R23, R36 and R37 all use qryReportPaymethodMain, R15
    ''' and R54 use qryReportPayslip, R29 and R87 use qryReportCompanyTotals, and R64 and R65 use
    ''' qryReportPayslipSummary. A change to such an object affects every report that names it.
    ''' </summary>
    Public Const gstr_QRY_R23_AUTOPAY_SUBMISSION As String = "qryReportPaymethodMain"
    Public Const gstr_QRY_R24_BACS_FILE_LISTING As String = "qryReportBACSList"
    Public Const gstr_QRY_R25_BOBS_LIST As String = "qryReportBOBSList"
    Public Const gstr_QRY_R26_COIN_ANALYSIS As String = "qryReportCoinAnalysis"
    
    
    Public Const gstr_QRY_R27_PAYROLL_SUMMARY As String = "qryReportPayrollSummary"
    Public Const gstr_QRY_R28_PAYMENTS_AND_DEDUCTIONS_ANALYSIS As String = "qryReportPaymentDeductionAnalysis"
    Public Const gstr_QRY_R29_COMPANY_TOTALS As String = "qryReportCompanyTotals"
    Public Const gstr_QRY_R31_P14_P60S As String = "qryReportP14P60"
    ''' <summary>
    ''' Differs from gstr_QRY_R31_P14_P60S only in its last characters (P16 against P60), so the two
    ''' constants name different objects.
    ''' </summary>
    Public Const gstr_QRY_R31_P14_P60S_OLD_NAME As String = "qryReportP14P16"
    
    Public Const gstr_QRY_R32_P35_CONT_SHEET As String = "qryReportP35"
    Public Const gstr_QRY_R33_P45 As String = "qryReportP45"
    Public Const gstr_QRY_R34_PAYROLL_STATUS As String = "qryReportPayrollStatus"
    'NEW FP Program #############
   
    Public Const gstr_QRY_R35_SECURITY_PAYSLIPS As String = "qryReportSecurityPayslip"
    Public Const gstr_QRY_R36_FAXPAY_LIST As String = "qryReportPaymethodMain"
    Public Const gstr_QRY_R37_TELEPAY_LIST As String = "qryReportPaymethodMain"
    Public Const gstr_QRY_R38_ADDRESS_PAYSLIPS As String = "qryReportAddressPayslip"
    Public Const gstr_QRY_R39_PRESSURE_SEAL_PAYSLIPS As String = "qryReportPressureSealPayslip"
    
    Public Const gstr_QRY_R40_PENSIONS_SCHEME_TYPES     As String = "qryReportPensions"
    Public Const gstr_QRY_R41_P45_CALCULATION_AUDIT_REPORT As String = "qryReportP45Check"
    
    Public Const gstr_QRY_R43_RATES As String = "qryReportRates"
    Public Const gstr_QRY_R44_PAY_RATES   As String = "qryReportPayRates"
    Public Const gstr_QRY_R45_PAYFLOWS As String = "qryReportPayflow"
    Public Const gstr_QRY_R46_DETAILED_DEC_BALANCE As String = "qryReportDetailedDecBalance"
    Public Const gstr_QRY_R47_DEC_BALANCE_SUMMARY As String = "qryReportDecBalanceSummary"
    Public Const gstr_QRY_R48_USER_PRIVILEGES As String = "qryReportUserPrivileges"
    Public Const gstr_QRY_R49_PAYMENT_SUMMARY As String = "qryReportPaymentSummary"
    Public Const gstr_QRY_R50_ANOMALIES As String = "qryReportAnomalies"
    Public Const gstr_QRY_R51_HOLIDAY As String = "qryReportHoliday"
    Public Const gstr_QRY_R52_TEMP_BULK_PAYMENT As String = "qryReportTempBulkPayment"
    Public Const gstr_QRY_R53_TEMP_HOLIDAY_MAINTENANCE As String = "qryReportTempHolMaint"
   
    Public Const gstr_QRY_R54_PAYSLIPS_CYNETEC As String = "qryReportPayslip"
    Public Const gstr_QRY_R55_TEMP_TAX_CODE_UPLIFT As String = "qryReportTempTaxCodeUplift"
    
   
    
    ''' <summary>
    ''' Two query names carry R57: this one and gstr_QRY_R57_DETAILED_AEO, which matches
    ''' glng_R57_DETAILED_AEO. The R number in a query identifier therefore does not always pick out
    ''' a single report.
    ''' </summary>
    Public Const gstr_QRY_R57_P14P60_SSP_RCVD  As String = "qryReportP14P60SSPRecovered"
    Public Const gstr_QRY_R57_DETAILED_AEO As String = "qryReportDetailedAEO"
    Public Const gstr_QRY_R58_AEO_SUMMARY As String = "qryReportAEOSummary"
    Public Const gstr_QRY_R59_AUDIT As String = "qryReportAudit"
    Public Const gstr_QRY_R62_IMPORT_ANOMALY As String = "qryReportImportAnomaly"
    'MSR add print job - column 60
    Public Const gstr_QRY_R63_BATCH As String = "qryReportBatch"
    '
    'Report query for Pension details and summary report for AEO validation
    
    Public Const gstr_QRY_R60_PENSION_DETAILS As String = "qryReportPensionDetails"
    Public Const gstr_QRY_R61_PENSION_SUMMARY As String = "qryReportPensionSummary"
    ''' <summary>
    ''' Shares the R63 label with gstr_QRY_R63_BATCH above, so as with R57 the number alone does not
    ''' identify one query.
    ''' </summary>
    Public Const gstr_QRY_R63_PENSION_ANALYSIS_OLD As String = "qryReportPensionAnalysis"
    'Report description for Global
    Public Const gstr_QRY_R64_PAYSLIP_SUMMARY As String = "qryReportPayslipSummary"
    ''' <summary>
    ''' Same object as gstr_QRY_R64_PAYSLIP_SUMMARY, although the two reports have different
    ''' descriptions.
    ''' </summary>
    Public Const gstr_QRY_R65_PAYSLIP_SUMMARY_DIV_DEPT_LOC As String = "qryReportPayslipSummary"
    Public Const gstr_QRY_R66_GL_EXPORT As String = "qryReportGLExport"
    'Report qurey for  Monthly Scotland (MSR)
    Public Const gstr_QRY_R67_AUTOMATED_PAYMENT_LIST As String = "qryReportAutomatedPaymentList"
    Public Const gstr_QRY_R68_AUTOPAY_LIST As String = "qryReportAutoPayList"
    Public Const gstr_QRY_R69_EMPLOYEE_LIST As String = "qryReportEmployeeList"
    Public Const gstr_QRY_R70_BACS_AUTH As String = "qryReportBACSAuth"
    Public Const gstr_QRY_R71_HOLIDAY_CREDITS As String = "qryReportHolidayCredits"
    Public Const gstr_QRY_R72_AVERAGE_HOURS As String = "qryReportAverageHours"
    Public Const gstr_QRY_R73_DEPT_COSTING_SUMMARY As String = "qryReportDeptCostingSummary"
    Public Const gstr_QRY_R74_DEPT_COSTING_TOTALS As String = "qryReportDeptCostingTotals"
    Public Const gstr_QRY_R75_EMPLOYEE_COST As String = "qryReportEmployeeCost"
    Public Const gstr_QRY_R76_EMPLOYEE_NOTES As String = "qryReportEmployeeNotes"
    ''' <summary>
    ''' Same object as gstr_QRY_R16_PAYROLL_LABELS; the 38mm and standard label reports share both
    ''' their query and their description text.
    ''' </summary>
    Public Const gstr_QRY_R77_PAYROLL_LABELS_38MM As String = "qryReportPayrollLabels"
    Public Const gstr_QRY_R78_P35_SUMMARY As String = "qryReportP35Summary"
    Public Const gstr_QRY_R79_EMPLOYEE_ABSENCE As String = "qryReportEmployeeAbsenceByDate"
    
    'Report qurey for  CyneTec - ClearCalcTax
    Public Const gstr_QRY_R80_TAX_NI_YEAR_TO_DATE As String = "qryReportTaxNIYearToDate"
    Public Const gstr_QRY_R81_STATUTORY_YEAR_TO_DATE As String = "qryReportStatutoryYearToDate"
    Public Const gstr_QRY_R82_IR_REMITTANCE As String = "qryReportIRRemittance"
    Public Const gstr_QRY_R83_PRESSURE_SEAL_PAYSLIP_OPHZ1 As String = "qryReportPressureSealPayslipOPHZ1"
    Public Const gstr_QRY_R84_EMPLOYEE_ABSENCE_BY_TYPE As String = "qryEmployeeAbsenceByType"
    Public Const gstr_QRY_R85_ABSENCE_BY_PAY_PERIOD As String = "qryAbsenceByPayPeriod"
    Public Const gstr_QRY_R86_PENSION_SUMMARY_ORIGINAL As String = "qryReportPensionSummaryOriginal"
    Public Const gstr_QRY_R87_COMPANY_TOTALS_NEW As String = "qryReportCompanyTotals"
    Public Const gstr_QRY_R88_DETAILED_HOLIDAY_CREDITS As String = "qryReportDetailedHolidayCredits"
    Public Const gstr_QRY_R89_EOY_VALIDATION As String = "qryReportEOYValidation"
    Public Const gstr_QRY_R90_EMPLOYEE_ADDRESS_LIST As String = "qryReportEmployeeAddressList"
    Public Const gstr_QRY_R91_P60 As String = "qryReportP60"
    Public Const gstr_QRY_R92_SAGE_SECURITY_PAYSLIP As String = "qryReportSageSecurityPayslip"
    Public Const gstr_QRY_R93_SAGE_SECURITY_ADDRESS_PAYSLIP As String = "qryReportSageSecurityAddressPayslip"
    Public Const gstr_QRY_R94_DEPARTMENT_COST_TOTAL As String = "qryReportDepartmentCostTotal"
    Public Const gstr_QRY_R95_P45_TAX_NI_YTD As String = "qryReportP45TaxNIYTD"
    Public Const gstr_QRY_R96_EMPLOYEE_DETAILS_LIST As String = "qryReportEmployeeDetailsList"
    ''' <summary>
    ''' Holds the same text as gstr_QRY_R69_EMPLOYEE_LIST, not the details-list name held by
    ''' gstr_QRY_R96_EMPLOYEE_DETAILS_LIST just above. R96 therefore has two candidate query names.
    ''' </summary>
    Public Const gstr_QRY_R96_EMPLOYEE_DETAILS_LIST_REAL_NAME As String = "qryReportEmployeeList"
    Public Const gstr_QRY_R97_HOLIDAY_CREDITS_SUMMARY As String = "qryReportHolidayCreditsSummary"
    Public Const gstr_QRY_R98_TAX_CREDITS_DETAIL As String = "qryReportTaxCreditsDetail"
    Public Const gstr_QRY_R99_NEW_EMPLOYEES As String = "qryReportNewEmployees"
    Public Const gstr_QRY_R100_PAY_HISTORY As String = "qryReportPayHistory"
    Public Const gstr_QRY_R101_TAX_YTD As String = "qryReportTaxYTD"
    Public Const gstr_QRY_R102_NI_YTD As String = "qryReportNIYTD"
    Public Const gstr_QRY_R103_PENSION_YTD As String = "qryReportPensionYTD"
    Public Const gstr_QRY_R104_WFTC_SLOAN_YTD As String = "qryReportWFTCSLoanYTD"
    Public Const gstr_QRY_R105_PAYMENTS_LIST As String = "qryReportPaymentsList"
    Public Const gstr_QRY_R106_COMPANY_LIST As String = "qryReportCompanyList"
    Public Const gstr_QRY_R107_MAILER_PAYSLIP As String = "qryReportMailerPayslip"
    Public Const gstr_QRY_R108_IR_BACS As String = "qryReportIRBACS"
    Public Const gstr_QRY_R109_FBI_P35 As String = "qryReportFBIP35"
    Public Const gstr_QRY_R110_EOY_STATUS As String = "qryReportEOYStatus"
    Public Const gstr_QRY_R111_P38A_DETAILS As String = "qryReportP38ADetails"
    Public Const gstr_QRY_R112_P38A_STATUS As String = "qryReportP38AStatus"
    Public Const gstr_QRY_R113_EMPLOYEE_EMAIL As String = "qryReportEmployeeEmail"
    ''' <summary>
    ''' The value uses the JSA naming of the gstr_QRY_SUB_JSA_ sub-queries rather than the
    ''' multi-period wording of the identifier.
    ''' </summary>
    Public Const gstr_QRY_R114_MULTI_PERIOD_PAYLSIP As String = "qryReportJSAPayslip"
    Public Const gstr_QRY_R115_STATUS_P45_PART_1 As String = "qryReportStatusP451"
    Public Const gstr_QRY_R116_STATUS_P45_PART_3 As String = "qryReportStatusP453"
    Public Const gstr_QRY_R117_STATUS_P46 As String = "qryReportStatusP46"
    Public Const gstr_QRY_R118_USER_DEFINED_LABELS As String = "qryReportUserDefined"
    Public Const gstr_QRY_R119_STATUS_WNU As String = "qryReportStatusWNU"
    Public Const gstr_QRY_R120_JSA_MONTHLY As String = "qryReportJSAMonthly"
    Public Const gstr_QRY_R121_AUDIT_COMPANY_IMPORT As String = ""
    Public Const gstr_QRY_R122_P60_PRESSURE_SEAL As String = "qryReportP60PSeal"
    Public Const gstr_QRY_R123_SELF_SEAL_PAYSLIP_MAILER_QC21 As String = "qryReportSelfSealPayslip"
    Public Const gstr_QRY_R124_P38A_DECLARATION As String = "qryReportP38ADeclaration"
    Public Const gstr_QRY_R125_FBI_RESPONSE As String = "qryReportFBIResponse"
   
    'Query hame for QPP - CIS replace with CIS 300
    Public Const gstr_QRY_R127_CIS_MONTHLY_RETURN As String = "qryReportCISMonthlyReturn"
    Public Const gstr_QRY_R128_CIS_VERIFICATION As String = "qryReportCISVerification"
    Public Const gstr_QRY_R129_STATUS_MONTHLY_RETURN As String = "qryReportStatusMonthlyReturn"
    Public Const gstr_QRY_R130_STATUS_VERIFICATION As String = "qryReportStatusVerification"
    Public Const gstr_QRY_R131_JOB_COSTING As String = "qryReportJobCosting"
    Public Const gstr_QRY_R132_CIS_DECLARATIONS As String = "qryReportCISDeclarations"
    Public Const gstr_QRY_R133_CIS_DED_STAT As String = "qryReportCISDedStat"
    
    ''
    '' FBI Queries
    ''
    Public Const gstr_QRY_FBI_P14 As String = "qryFBIP14"
    ''' <summary>
    ''' The FBI query names drop the Report part (qryFBI…), which sets them apart from the report
    ''' queries and the qryReport prefix used elsewhere.
    ''' </summary>
    Public Const gstr_QRY_FBI_P45_PART_1 As String = "qryFBIP45Part1"
    Public Const gstr_QRY_FBI_P45_PART_3 As String = "qryFBIP45Part3"
    Public Const gstr_QRY_FBI_P45_PART_3_PAY As String = "qryFBIP45Part3Pay"
    Public Const gstr_QRY_FBI_P46 As String = "qryFBIP46"
    Public Const gstr_QRY_FBI_P46_EX_PAT As String = "qryFBIP46ExPat"
    Public Const gstr_QRY_FBI_P46_PENSION As String = "qryFBIP46Pension"
    Public Const gstr_QRY_FBI_WNU As String = "qryFBIWNU"
    Public Const gstr_QRY_FBI_CIS_VERIFY As String = "qryFBICISVerify"
    Public Const gstr_QRY_FBI_CIS_MONTHLY As String = "qryFBICISMonthly"
    
    Public Const gstr_QRY_R134_CERIDIAN_PAYSLIP As String = "qryReportCeridianPayslip"
    Public Const gstr_QRY_R135_PAYSLIP_CHEQUE As String = "qryReportPayslipCheque2"
    ''' <summary>
    ''' The three retention reports read the same objects as the holiday-credit reports: R136 uses
    ''' R71's query, R137 uses R97's and R138 uses R88's.
    ''' </summary>
    Public Const gstr_QRY_R136_RETENTION As String = "qryReportHolidayCredits"
    Public Const gstr_QRY_R137_RETENTION_SUMMARY As String = "qryReportHolidayCreditsSummary"
    Public Const gstr_QRY_R138_RETENTION_DETAIL As String = "qryReportDetailedHolidayCredits"
    ''' <summary>
    ''' Uses the MacPro naming of the gstr_QRY_PAYSLIP_MAC_PRO_ sub-queries rather than the umbrella
    ''' wording of its identifier.
    ''' </summary>
    Public Const gstr_QRY_R139_UMBRELLA_PAYLSIP As String = "qryReportMacProPayslip"
    Public Const gstr_QRY_R140_TAX_CODE_EXCEPTIONS As String = "qryReportTaxException"
    Public Const gstr_QRY_R141_SALARY_CODE_EXCEPTIONS As String = "qryReportSalaryException"
    Public Const gstr_QRY_R142_NI_CODE_EXCEPTIONS As String = "qryReportNIException"
    Public Const gstr_QRY_R143_PAY_CODE_EXCEPTIONS As String = "qryReportPayException"

    
    Public Const gstr_QRY_R145_P46 As String = "qryReportP46"
    Public Const gstr_QRY_R146_GLOBAL_COMPANY_LIST As String = "qryReportGlobalCompanyList"
   
    Public Const gstr_QRY_R147_GL_CODE As String = "qryReportGLCode"
    Public Const gstr_QRY_R148_BULK_EMP_ADD_DED As String = "qryReportTempBulkEmpAddDed"
    Public Const gstr_QRY_R149_PAYSLIP_CL_95 As String = "qryReportPayslipCL95"
   
    ''' <summary>
    ''' Both record-card variants hold the same value as gstr_QRY_R07_EMPLOYEE_RECORD_CARD, so all
    ''' three reports read one object.
    ''' </summary>
    Public Const gstr_QRY_R150_NEW_EMPLOYEE_RECORD_CARD As String = "qryReportEmployeeRecordCard"
    Public Const gstr_QRY_R151_LEAVER_EMPLOYEE_RECORD_CARD As String = "qryReportEmployeeRecordCard"
    
    ''' <summary>
    ''' R152 and R158 use the notifications object, while R153 to R157 all use the
    ''' notification-update object.
    ''' </summary>
    Public Const gstr_QRY_R152_MESSAGE_RECEIPT_UNMATCHED_COMPANY As String = "qryReportMessageNotifications"
    Public Const gstr_QRY_R153_MESSAGE_RECEIPT_UNMATCHED_EMPLOYEE As String = "qryReportMessageNotificationUpdate"
    Public Const gstr_QRY_R154_MESSAGE_RECEIPT_P6 As String = "qryReportMessageNotificationUpdate"
    Public Const gstr_QRY_R155_MESSAGE_RECEIPT_P9 As String = "qryReportMessageNotificationUpdate"
    Public Const gstr_QRY_R156_MESSAGE_RECEIPT_SL1 As String = "qryReportMessageNotificationUpdate"
    Public Const gstr_QRY_R157_MESSAGE_RECEIPT_SL2 As String = "qryReportMessageNotificationUpdate"
    Public Const gstr_QRY_R158_MESSAGE_RECEIPT_NOTIFICATIONS As String = "qryReportMessageNotifications"
    Public Const gstr_QRY_R159_CYPHER_SEAL_PAYSLIP As String = "qryReportCypherSealPayslip"
    Public Const gstr_QRY_R160_PAYSLIP_NO_EMAIL As String = "qryReportPayslipNotEmailed"
    
    Public Const gstr_QRY_R161_P60_HAND_SEAL As String = "qryReportHandSealPS60"
    Public Const gstr_QRY_R162_P60_PRESSURE_SEAL As String = "qryReportPS66"
    Public Const gstr_QRY_R163_P45_PLAIN_PAPER As String = "qryReportP45PlainPaper"
    Public Const gstr_QRY_R164_P46_EX_PAT As String = "qryReportP46ExPat"
    Public Const gstr_QRY_R165_P46_EX_PAT_STATUS As String = "qryReportStatusP46ExPat"
    Public Const gstr_QRY_R166_NI_NUMBER As String = "qryReportNINumberException"
    Public Const gstr_QRY_R167_PAYSLIP_FANFOLD As String = "qryReportPayslipFanfold"
    Public Const gstr_QRY_R168_START_DOC_NOT_RECEIVED As String = "qryReportStartDocNotReceived"
    Public Const gstr_QRY_R169_P46_PENSION_STATUS  As String = "qryReportStatusP6Pension"
    Public Const gstr_QRY_R170_EMPLOYER_LIABILITY As String = "qryReportEmployerLiability"
    ''' <summary>
    ''' Same value as gstr_QRY_R38_ADDRESS_PAYSLIPS, so the machine-seal and address payslips read
    ''' one object.
    ''' </summary>
    Public Const gstr_QRY_R171_MACHINE_SEAL As String = "qryReportAddressPayslip"
    ''' <summary>
    ''' Same value as gstr_QRY_R91_P60, shared by the electronic and standard P60 reports.
    ''' </summary>
    Public Const gstr_QRY_R172_ELECTRONIC_P60 As String = "qryReportP60"
    Public Const gstr_QRY_R173_PDV_CHANGES As String = "qryReportPDVChanges"
    Public Const gstr_QRY_R174_ER_COPY_DETAILS As String = "qryReportERCopyDetails"

    Public Const gstr_QRY_R175_SSRS_SAGE_SECURITY_ADDRESS_PAYSLIP As String = "qryReportSSRSSageSecurityAddressPayslip"
    Public Const gstr_QRY_R176_SSRS_SAGE_SECURITY_PAYSLIP As String = "qryReportSSRSSageSecurityPayslip"
    Public Const gstr_QRY_R177_SSRS_SECURITY_PAYSLIP As String = "qryReportSSRSSecurityPayslip"
    Public Const gstr_QRY_R178_CMEC_DEO As String = "qryReportDEOReport"
    Public Const gstr_QRY_R188_SAGE_JOURNAL_EXPORT As String = "qryReportSageJournalExport"
    
    Public Const gstr_QRY_R191_SSRS_RTI_FPS_SUBMISSIONS As String = "qryReportRTIFPSSubmissions"
    Public Const gstr_QRY_R192_SSRS_RTI_EPS_SUBMISSIONS As String = "qryReportRTIEPSSubmissions"
    ''' <summary>
    ''' The identifier is spelled PAYROLLL with three L's, unlike
    ''' glng_R193_SSRS_RTI_EPS_PAYROLL_STATUS. Matching the two by name needs this spelling.
    ''' </summary>
    Public Const gstr_QRY_R193_SSRS_RTI_EPS_PAYROLLL_STATUS As String = "qryReportRTIEPSPayrollStatusMain"
   
    Public Const gstr_QRY_R200_EYU_REPORT As String = "qryReportEYU"
    '=== Group Description ( for Left tree) =========
    
    Public Const gStr_GROUP_DEPARTMENT As String = "Department"
    Public Const gStr_GROUP_DIVISION As String = "Division"
    Public Const gStr_GROUP_LOCATION As String = "Location"
    Public Const gStr_GROUP_COMPANY As String = "Company"
    
    '===================== Variables for WHERE condition value for custom criteria start here ======
    Public Const gstr_EMPLOYEE As String = "01"
    ''' <summary>
    ''' Criteria codes are strings, zero-padded to two digits up to 99 and written with three digits
    ''' from 100. So "1" never matches gstr_EMPLOYEE, and comparisons must be made on the text.
    ''' Sorted as text, "100" comes before "11", so a text ordering of the codes is not numeric
    ''' order.
    ''' </summary>
    Public Const gStr_COMPANY As String = "02"
    Public Const gstr_PAYFREQUENCY As String = "03"
    Public Const gstr_TAXPERIOD As String = "04"
    Public Const gstr_ALLPAYFREQUENCIES As String = "05"
    Public Const gstr_INCLEAVERS As String = "06"
    Public Const gstr_DONOTPRINTBOXES As String = "07"
    Public Const gstr_PAYDEDN As String = "08" 'With Pay&Deduction Status
    Public Const gstr_DIVLOCDEPT_GROUPBY As String = "09"
    Public Const gstr_PAYSLIP As String = "10" ' Payslips
    ''' <summary>
    ''' 11 is not given to any criterion; the numbering resumes at 12.
    ''' </summary>
    Public Const gstr_PAYMETH As String = "12"
    Public Const gstr_IR_REMITTANCE As String = "13"
    Public Const gstr_CALCAUDIT As String = "14"
    Public Const gstr_FONT_SIZE As String = "15"
    Public Const gstr_CANCEL_REPORT As String = "16"    'Cancel report
    Public Const gstr_ADDITION_DEDUCTION As String = "17"
    Public Const gstr_DIVLOCDEPT_WHERE As String = "18"
    Public Const gstr_TEST_PRINT As String = "19"
    Public Const gstr_PAY_STATUS As String = "20"
    Public Const gstr_AEO As String = "21"
   Public Const gstr_AUDIT_DATE_CHANGED As String = "22"
   Public Const gstr_BATCH_CODE_ANOMALY As String = "23"
   ''' <summary>
   ''' 24 is skipped and 26 to 28 are not used; the sequence resumes at 29.
   ''' </summary>
   Public Const gstr_BATCH_CODE_INPUT As String = "25"

   Public Const gstr_EMPLOYEE_P14P60_UNION2 As String = "29"
   Public Const gstr_EMPLOYEE_P14P60_UNION1 As String = "30"
   Public Const gstr_DIVLOCDEPT_BETWEEN As String = "31"
   Public Const gStr_COMPANY_P14P60_UNION2 As String = "32"
   Public Const gstr_DIVLOCDEPT_PAY_WHERE As String = "33"
   Public Const gstr_PAYNI_NOT_ZERO As String = "34"
    'Production Pay
    Public Const gstr_QPAY_MODE As String = "35"
   Public Const gstr_PAYFREQUENCY_EMP As String = "36"
   Public Const gstr_PRINT_ASSISTANT_RECORD As String = "37"
   Public Const gstr_IGNORE_BF_RECORDS As String = "38"
   Public Const gstr_SUPPRESS_SUPERCEDED As String = "39"
   Public Const gstr_NETPAY_GREATER_ZERO As String = "40"
   Public Const gstr_PAY_STATUS_NOT_SUPERCEDED As String = "41"
   Public Const gstr_PAY_PERIOD_BEFORE As String = "42"
   Public Const gstr_EXCLUDE_EXTRA_BATCH_TYPE As String = "43"
   Public Const gstr_FKPAY As String = "44"
   Public Const gstr_AEO_FKPAY As String = "45"
   
   Public Const gstr_PAYMETHOD_PKPAY As String = "46"
   Public Const gstr_BACS_PAYSLIP As String = "47"
   Public Const gstr_BACS_AUTH_PAY_WM As String = "48"
   Public Const gstr_SUPPRESS_EMPLOYEES As String = "49"
   Public Const gstr_MULTIPLE_COMPANIES As String = "50"
   Public Const gstr_PAYSLIP_PRINTED  As String = "51"
   ''' <summary>
   ''' 52 to 54 are not used; the sequence jumps from 51 to 55.
   ''' </summary>
   Public Const gstr_P45_PRINTED As String = "55"
   Public Const gstr_P14_P60_PRINTED As String = "56"
   Public Const gstr_AVERAGE_HOURS As String = "57"
   Public Const gstr_NUMBER_HOURS As String = "58"
   Public Const gstr_P45_TAX_PERIOD As String = "59"
   Public Const gstr_AUDIT_PROCESSING As String = "60"
   Public Const gstr_ADDITION As String = "61"
   Public Const gstr_DEDUCTION As String = "62"
   Public Const gstr_FK_PAY_PENSION As String = "63"
   Public Const gstr_FK_PAY_NI As String = "64"
   Public Const gstr_ANOMALY_USER As String = "65"
   Public Const gstr_AVERAGE_HOURS_LAST_YEAR_PAY As String = "66"
   Public Const gstr_SYSTEM_DATE As String = "67"
   Public Const gstr_JOIN_DATE  As String = "68"
   Public Const gstr_RETURN_NOTHING As String = "69"
   Public Const gstr_SECTION  As String = "70"
   Public Const gstr_NOT_DUMMY_COMPANY As String = "71"
   Public Const gstr_EXCLUDE_EMAILS As String = "72"
   Public Const gstr_EOYMONTH As String = "73"
   Public Const gstr_IR_REM_PAY_PERIOD  As String = "74"
   Public Const gstr_ZERO_ALLOCATION As String = "75"
   Public Const gstr_INCLUDE_CT_TAX_CODE  As String = "76"
   Public Const gstr_IR_REM_TAXPERIOD  As String = "77"
   Public Const gstr_IR_REM_SUB_PAY_PERIOD  As String = "78"
   Public Const gstr_IR_REM_PAYMENTS  As String = "79"
   Public Const gstr_IR_REM_RETURNS  As String = "80"
   Public Const gstr_EXCLUDE_BATCH_PAYSLIP_MSG As String = "81"
   Public Const gstr_P45_PART_1 As String = "82"
   Public Const gstr_P45_PART_3 As String = "83"
   Public Const gstr_P46 As String = "84"
   Public Const gstr_WNU As String = "85"
   Public Const gstr_EOY_TOTAL_JSA As String = "86"
   Public Const gstr_SHOW_ADDRESS As String = "87"
   Public Const gstr_TAX_CODE As String = "88"
   Public Const gstr_EXCLUDE_CT_TAX_CODE As String = "89"
   Public Const gstr_JSA_END_PERIOD As String = "90"
   Public Const gstr_P35_SUMMARY_EXCLUDE_CT_TAX_CODE As String = "91"
    Public Const gstr_CIS_MONTHLY_WEEKLY As String = "92"
   Public Const gstr_IR_REMITTANCE_PRINTED As String = "93"
   Public Const gstr_JOB_COSTING_MATCH As String = "94"
   Public Const gstr_IR_REM_USER As String = "95"
   Public Const gstr_IR_REM_USER_EXCLUDE_CT As String = "96"
   Public Const gstr_IR_REM_USER_PAY_PERIOD As String = "97"
   Public Const gstr_SUBCONTRACTOR As String = "98"
   Public Const gstr_USER As String = "99"
   ''' <summary>
   ''' The first three-digit code. From here on the codes are three characters long, so any
   ''' fixed-width handling of codes needs to allow for both lengths.
   ''' </summary>
   Public Const gstr_EOYMONTH_BETWEEN  As String = "100"
   Public Const gstr_SUB_UTR As String = "101"
   Public Const gstr_NOT_SUBCONTRACTOR As String = "102"
   Public Const gstr_CHEQUE_NUMBER As String = "103"
   Public Const gstr_CIS_DED_STAT_MONTHLY_WEEKLY As String = "104"
   Public Const gstr_TAX_CODE_EXCEPTION As String = "105"
   Public Const gstr_NET_TO_GROSS As String = "106"
   
    Public Const gstr_NI_CODE_EXCEPTION As String = "107"
    Public Const gstr_NET_PAY_EXCEPTION As String = "108"
    Public Const gstr_PAY_FREQUENCY_EXCEPTION As String = "109"
    Public Const gstr_SALARY_EXCEPTION As String = "110"
    Public Const gstr_CIS_DED_DATES As String = "111"
    Public Const gstr_LEFT_DATE As String = "112"
    
    'UDFs (113 onwards) for all the message notifications
    Public Const gstr_MESSAGE_RECEIPT_P6 As String = "113"
    Public Const gstr_MESSAGE_RECEIPT_P9 As String = "114"
    Public Const gstr_MESSAGE_RECEIPT_SL1 As String = "115"
    Public Const gstr_MESSAGE_RECEIPT_SL2 As String = "116"
    Public Const gstr_MESSAGE_RECEIPT_AR As String = "117"
    Public Const gstr_MESSAGE_RECEIPT_P11 As String = "118"
    Public Const gstr_MESSAGE_RECEIPT_P35 As String = "119"
    Public Const gstr_MESSAGE_RECEIPT_INC As String = "120"
    Public Const gstr_MESSAGE_RECEIPT_ANOMALY_COMPANY As String = "121"
    Public Const gstr_MESSAGE_RECEIPT_ANOMLAY_EMPLOYEE As String = "122"
    Public Const gstr_DATE_RECEIVED_NOTIF As String = "123"
    Public Const gstr_DATE_RECEIVED_NOTIF_UPDATE As String = "124"
    Public Const gstr_IGNORE_UNMATCHED_EMPLOYEE As String = "125"
    Public Const gstr_IGNORE_UNMATCHED_COMPANY As String = "126"
    Public Const gstr_UNMATCHED_EMPLOYEE As String = "127"
    Public Const gstr_UNMATCHED_COMPANY As String = "128"
    
    'Report Selection Gobal
    Public Const gstr_EXCLUDE_EMAILS_GLOBAL As String = "129"
    Public Const gstr_COMP_EMAIL As String = "130"
    
    'P46
    Public Const gstr_P46_EX_PAT As String = "131"
    'Global EOY Status
    Public Const gstr_EOY_STATUS As String = "132"
    'Anomaly
    Public Const gstr_NI_NUMBER_EXCEPTION As String = "133"
    'Start Document Received
    Public Const gstr_START_DOCS_NOT_REC As String = "134"
    'P46 Status Report by pension
    Public Const gstr_P46_PENSION As String = "135"
    Public Const gstr_3PART As String = "136"
    
    Public Const gstr_ER_LIABILITY_PAY_PERIOD As String = "137"
    Public Const gstr_DELETED_COMPANY As String = "138"
    Public Const gstr_PAY_STATUS_NOT_SUPERCEDED_PAYROLL_STATUS As String = "139"
    Public Const gstr_IMPORT_ANOMALY_USER As String = "140"
    
     Public Const gstr_STUDENT_LOAN_YTD As String = "141"
      Public Const gstr_STAT_YTD As String = "142"
      Public Const gstr_FK_PAY_HOLIDAY As String = "143"
      
      Public Const gstr_EMP_FKCOMP As String = "144"
       Public Const gstr_MULTIPLE_EMP_FK_COMPANIES As String = "145"
       
       Public Const gstr_NOT_FINAL_PAYMENT As String = "146"
    Public Const gstr_PDV_NEW_PAGE As String = "147"
    Public Const gstr_AUDIT_COMPANY  As String = "148"
    Public Const gstr_SEPERATE_PAGE_PER_COMPANY As String = "149"
    Public Const gstr_SUBMIT_RTI As String = "150"
    Public Const gstr_QUARTERLY_TAX_REPORT  As String = "151"
    Public Const gstr_PAYSLIP_NO_AMOUNT As String = "152"
    Public Const gstr_CREATE_RTI_FPS_FOR_GLOBAL_PAYSLIPS As String = "153"
    Public Const gstr_SAGE_JOURNAL As String = "154"

    Public Const gstr_CREATE_RTI_EPS_FOR_GLOBAL_P32_REPORT As String = "155"
    ''' <summary>
    ''' 156 is the highest criteria code here. A new code must not repeat any value already listed,
    ''' because two names with the same text cannot be told apart.
    ''' </summary>
    Public Const gstr_ACTIVE_EMPLOYEES As String = "156"
    
    '' =============================  End Constants for Report ======================================
    '============= Pay Frequency constants =============
    ''
    Public Const gstr_PAYFREQUENCY_WEEKLY As String = "Weekly"
    ''' <summary>
    ''' Stored exactly as shown, with hyphens in 2-weekly, 4-weekly and Half-Yearly and mixed
    ''' capitals. Comparisons must use the same spelling or a case-insensitive compare.
    ''' </summary>
    Public Const gstr_PAYFREQUENCY_MONTHLY As String = "Monthly"
    Public Const gstr_PAYFREQUENCY_2WEEKLY As String = "2-weekly"
    Public Const gstr_PAYFREQUENCY_4WEEKLY As String = "4-weekly"
    Public Const gstr_PAYFREQUENCY_QUARTERLY As String = "Quarterly"
    Public Const gstr_PAYFREQUENCY_HALF_YEARLY As String = "Half-Yearly"
    Public Const gstr_PAYFREQUENCY_ANNUAL As String = "Annual"
    ''======================================== Constant for Company BACS Usage ======================
    'These constants are used in the SetCompanyBacsFormat stored procedure
    Public Const glng_INCOME_TAX As Integer = 1
    ''' <summary>
    ''' The BACS usage numbers run from 1 to 22 without gaps. The procedure named in the heading
    ''' above is the same name held in gstr_PROC_NAME.
    ''' </summary>
    Public Const glng_STUDENT_LOANS As Integer = 2
    Public Const glng_TAX_CREDITS As Integer = 3
    Public Const glng_GROSS_NI As Integer = 4
    Public Const glng_SSP_REC As Integer = 5
    Public Const glng_SMP_SAP_SPP_REC As Integer = 6
    Public Const glng_SMP_SAP_SPP_COMP As Integer = 7
    Public Const glng_NI_REBATE As Integer = 8
    Public Const glng_TOTAL_NI_DED As Integer = 9
    Public Const glng_SMP_REC As Integer = 10
    Public Const glng_SMP_COMP As Integer = 11
    Public Const glng_OSPP_REC As Integer = 12
    Public Const glng_OSPP_COMP As Integer = 13
    Public Const glng_SAP_REC As Integer = 14
    Public Const glng_SAP_COMP As Integer = 15
    Public Const glng_SUB_CONTRACTOR As Integer = 16
    Public Const glng_ASPP_REC As Integer = 17
    Public Const glng_ASPP_COMP As Integer = 18
    Public Const glng_ShPP_REC As Integer = 19
    Public Const glng_ShPP_COMP As Integer = 20
    Public Const glng_NI_ER As Integer = 21
    Public Const glng_NI_ER_REBATE As Integer = 22
    ''' <summary>
    ''' Most short codes below are five characters (IncTx, Studl, GrsNI, SSPRe). The period and
    ''' monthly tax-credit codes are six and nine characters, so no fixed width can be assumed when
    ''' cutting them out of a text.
    ''' </summary>
    Public Const gstr_TAX_PERIOD As String = "Period"
    Public Const gstr_TAX_WEEK_MONTH As String = "TaxWM"
    Public Const gstr_INCOME_TAX As String = "IncTx"
    Public Const gstr_STUDENT_LOANS As String = "Studl"
    Public Const gstr_TAX_CREDITS As String = "TaxCR"
    Public Const gstr_GROSS_NI As String = "GrsNI"
    Public Const gstr_SSP_REC As String = "SSPRe"
    Public Const gstr_SMP_REC As String = "SMPRe"
    Public Const gstr_SMP_COMP As String = "SMPCo"
    Public Const gstr_NI_REBATE As String = "NIReb"
    Public Const gstr_TOTAL_NI_DED As String = "Total"
    Public Const gstr_TAX_CREDIT_MONTHLY As String = "TaxCredit"
    '' ============================ End Constant for BACS ================================
    '
    ''======================================= Constant for Migration ================================
    Public Const gstr_MIGRATION_PATH As String = "C:\Program Files\TALMEVIK2002"
    ''' <summary>
    ''' Five names share one base name and differ only by extension (txt, wip, err, bak, bkt).
    ''' Renaming the base means changing all five together.
    ''' </summary>
    Public Const gstr_VP_FILENAME As String = "VP32xfer.txt"
    Public Const gstr_VP_FILENAME_WIP As String = "VP32xfer.wip"
    Public Const gstr_VP_FILENAME_ERR As String = "VP32xfer.err"
    Public Const gstr_VP_FILENAME_BAK As String = "VP32xfer.bak"
    Public Const gstr_VP_FILENAME_BKT As String = "VP32xfer.bkt"
    ''=========================================== End constant for Migration =====================
    
    '' Import Constant Names for Batch import
    Public Const glng_STAFF_NUMBER As Integer = 1
    ''' <summary>
    ''' Import field numbers run from 1 to 39 without gaps and in this order. Inserting a field in
    ''' the middle means renumbering every field after it.
    ''' </summary>
    Public Const glng_VPDB As Integer = 2
    Public Const glng_QPCO As Integer = 3
    Public Const glng_STAFF_NUMBER_REPEAT As Integer = 4
    Public Const glng_VPDB_REPEAT As Integer = 5
    Public Const glng_QPCO_REPEAT As Integer = 6
    Public Const glng_DIVISION As Integer = 7
    Public Const glng_DEPARTMENT As Integer = 8
    Public Const glng_LOCATION As Integer = 9
    Public Const glng_COSTCODE As Integer = 10
    Public Const glng_SURNAME As Integer = 11
    Public Const glng_FORENAME As Integer = 12
    Public Const glng_TITLE As Integer = 13
    Public Const glng_GENDER As Integer = 14
    Public Const glng_SALUTATION As Integer = 15
    Public Const glng_ADDRESS1 As Integer = 16
    Public Const glng_ADDRESS2 As Integer = 17
    Public Const glng_ADDRESS3 As Integer = 18
    Public Const glng_ADDRESS4 As Integer = 19
    Public Const glng_POSTCODE As Integer = 20
    Public Const glng_MARTIAL_STATUS As Integer = 21
    Public Const glng_DATE_OF_BIRTH As Integer = 22
    Public Const glng_DATE_OF_JOINING As Integer = 23
    Public Const glng_DATE_OF_LEAVING As Integer = 24 'ISD1240
    Public Const glng_STATUS As Integer = 25
    Public Const glng_TAX_CODE As Integer = 26
    Public Const glng_TAX_BASIS As Integer = 27
    Public Const glng_NI_CODE As Integer = 28
    Public Const glng_NI_NUMBER As Integer = 29
    Public Const glng_PAY_FREQUENCY As Integer = 30
    Public Const glng_PAY_RATE As Integer = 31
    Public Const glng_RATE_IND As Integer = 32
    Public Const glng_PAY_DATE As Integer = 33
    Public Const glng_STD_HOURS As Integer = 34
    Public Const glng_PAY_OVERTIME As Integer = 35
    Public Const glng_BANK_CODE As Integer = 36
    Public Const glng_BANK_NAME As Integer = 37
    Public Const glng_BANK_BRANCH As Integer = 38
    Public Const glng_BANK_ACC_NUMBER As Integer = 39
    
    'Payroll status constants - lookup in LuPayrollStatus table
    
    Public Const gstr_LU_PAYROLL_STATUS_ACTIVE As String = "Active"
    ''' <summary>
    ''' The status names are text, so spelling, spacing and the hyphen in On-hold are all
    ''' significant in an exact comparison.
    ''' </summary>
    Public Const gstr_LU_PAYROLL_STATUS_DUE_TO_LEAVE As String = "Due to Leave"
    Public Const gstr_LU_PAYROLL_STATUS_HOLD As String = "On-hold"
    Public Const gstr_LU_PAYROLL_STATUS_DECEASED As String = "Deceased"
    Public Const gstr_LU_PAYROLL_STATUS_LEFT As String = "Left"
    Public Const gstr_LU_PAYROLL_STATUS_TRADE_DISPUTE As String = "Trade Dispute"
  
    '-------------------Constants for adjusting form width---------------------------
    Public Const glng_TWIPS_PER_PIXEL_X As Integer = 15
    ''' <summary>
    ''' 15 is 1440 twips per inch divided by 96 pixels per inch, the ratio at 100% display scaling.
    ''' At 120 pixels per inch the true ratio is 12, and this fixed value does not change with it.
    ''' </summary>
    Public Const glng_TWIPS_PER_PIXEL_Y As Integer = 15
    
    '------------------Nicalc Method---------------------------------------------
    Public Const gstr_NICALC_EXACT As String = "Exact"
    Public Const gstr_NICALC_TABLE As String = "Table"
    'P45 Check
    Public Const gstr_CALC_TYPE_GROSS_TO_NET As String = "Gross to Net"
    Public Const gstr_CALC_TYPE_NET_TO_GROSS As String = "Net to Gross"
    Public Const gstr_CALC_TYPE_P45_CHECK As String = "P45 Check"
    Public Const glng_DUMMY_ITEM_DATA As Integer = 99
    
    'Payslip Constants
    Public Const gstr_PAYSLIP_MESSAGE_CLOSED  As String = "**PAYSLIP INVALID - PAY PERIOD NOT CLOSED**"
    ''' <summary>
    ''' Both payslip messages are wrapped in double asterisks, which are part of the text. The
    ''' certificate message below uses the same wording without the word PAYSLIP.
    ''' </summary>
    Public Const gstr_PAYSLIP_MESSAGE_FINAL_PAYMENT As String = "**FINAL PAYMENT**"
    
    'End of Year
    Public Const gstr_CERTIFICATE_MESSAGE_CLOSED As String = "**INVALID - PAY PERIOD NOT CLOSED**"
    
    'End of year XML schema version
    Public Const gstr_TPVS As String = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"
    ''' <summary>
    ''' The four RTI endpoints share one prefix and differ only in their last path segment. For EAS,
    ''' FPS and EPS that segment equals the file-name prefix further down (gstr_RTIEAS, gstr_RTIFPS,
    ''' gstr_RTIEPS).
    ''' </summary>
    Public Const gstr_TPVS_EAS As String = "https://www.tpvs.hmrc.gov.uk/HMRC/RTIEAS"
    Public Const gstr_TPVS_FPS As String = "https://www.tpvs.hmrc.gov.uk/HMRC/RTIFPS"
    Public Const gstr_TPVS_EPS As String = "https://www.tpvs.hmrc.gov.uk/HMRC/RTIEPS"
    Public Const gstr_TPVS_NVR As String = "https://www.tpvs.hmrc.gov.uk/HMRC/RTINVR"
    ''' <summary>
    ''' These three are submission endpoints. gstr_VSIPS and gstr_LIVE_URL_NEW have the same path
    ''' and differ only in their host names, while gstr_LIVE_URL uses another host with the same
    ''' final segment.
    ''' </summary>
    Public Const gstr_VSIPS As String = "https://test-transaction-engine.tax.service.gov.uk/submission"
    Public Const gstr_LIVE_URL As String = "https://secure.gateway.gov.uk/submission"
    Public Const gstr_LIVE_URL_NEW As String = "https://transaction-engine.tax.service.gov.uk/submission"
    
   'Found the constant tag for the scanning of the filename need to make sure that the xml does not have a confliuct
    Public Const gstr_XML_FILE_NAME As String = "EOY "
    ''' <summary>
    ''' The suffix includes its dot, so it is appended directly to a base name. gstr_XML_FILE_NAME
    ''' above ends in a space, so text added after it is separated by that space.
    ''' </summary>
    Public Const gstr_XML_SUFFIX As String = ".xml"

    '*---------------------------------------------------------------------------------------------------------*
    '*  Declaration For the Response XML
    '*
    '*  The constants for this section are taken from the response XML. An example of this XML can be turned in 1718 QE specification
    '*  document or the GatewayErrors.xml or GatewayResponse.xml files located within the project TALMEVIKGovTalk.
    
    'Error Constant code provided from GovTalk to be handled and constant  reason defined
    Public Const ERR_INVALIDXML As Integer = &H80040001
    Public Const ERR_INVALIDXML_MSG As String = "The specified XML cannot be parsed."
    ''' <summary>
    ''' These are HRESULT-style codes. As an Integer, &amp;H80040001 is negative, −2147221503, and
    ''' &amp;H80040002 is −2147221502. Comparisons with Err.Number or an exception's HResult, both
    ''' Integer, therefore match these values directly.
    ''' </summary>
    Public Const ERR_SUBMISSIONABORT As Integer = &H80040002
    Public Const ERR_SUBMISSIONABORT_MSG As String = "The submission was aborted by the user."
    
    
    ''' <summary>
    ''' The function tokens are lower case, and XML text compares case-sensitively, so they must
    ''' keep that case. FUNCTION_DATA holds list even though its name says DATA.
    ''' </summary>
    Public Const FUNCTION_SUBMIT As String = "submit"
    Public Const FUNCTION_DELETE As String = "delete"
    Public Const FUNCTION_DATA As String = "list"
    
    ''' <summary>
    ''' The qualifiers are also lower-case tokens. The identifiers are three-letter abbreviations
    ''' while the values are full words, so match on the values.
    ''' </summary>
    Public Const QUALIFIER_POL As String = "poll"
    Public Const QUALIFIER_REQ As String = "request"
    Public Const QUALIFIER_ACK As String = "acknowledgement"
    Public Const QUALIFIER_ERR As String = "error"
    Public Const QUALIFIER_RES As String = "response"

    Public Const APPLICATION_NAME As String = "Government Gateway Client"
    
    Public Const SUBMISSION_COMPLETE As String = "complete"
    Public Const SUBMISSION_P14_PART As String = "P14Part"
    Public Const SUBMISSION_P35_PART As String = "P35Part"

    ''' <summary>
    ''' The return types are lower-case tokens like the qualifiers, and they need the same
    ''' exact-case comparison.
    ''' </summary>
    Public Const RETURN_TYPE_ORIGINAL As String = "original"
    Public Const RETURN_TYPE_AMENDED As String = "amended"

    ''' <summary>
    ''' The envelope version and currency are fixed strings; GBP is the ISO 4217 code for the pound
    ''' sterling.
    ''' </summary>
    Public Const gstr_ENVELOPE_VERSION As String = "2.0"
    Public Const gstr_DEFAULT_CURRENCY As String = "GBP"
    ''' <summary>
    ''' XML parsers compare namespace URIs as exact strings. A difference of a single character,
    ''' including the year part or a trailing version number, leaves the elements unmatched.
    ''' </summary>
    Public Const gstr_WNU_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/WNU"
    Public Const gstr_P45P46_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1"
    Public Const gstr_CIS_VERIFY_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/CISrequest"
    Public Const gstr_CIS_MONTHLY_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/CISreturn"
    
    Public Const gstr_RTI_EAS_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerAlignmentSubmission/3"
    
    ''' <summary>
    ''' Only one FPS namespace is held, for the year in gstr_TAX_YEAR_LONG, whereas EPS keeps one
    ''' per year below. Inside each URI the year pair is written with a hyphen between its halves,
    ''' unlike the four-digit form in the identifiers.
    ''' </summary>
    Public Const gstr_RTI_FPS_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1"
    ''' <summary>
    ''' The first EPS namespace has a shorter shape, without the EmployerPaymentSummary segment or a
    ''' year pair. From the next year on, the pattern changes and the trailing version is 2 for 1314
    ''' and 1 afterwards.
    ''' </summary>
    Public Const gstr_RTI_EPS_NAMESPACE_1213 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/2"
    Public Const gstr_RTI_EPS_NAMESPACE_1314 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/13-14/2"
    Public Const gstr_RTI_EPS_NAMESPACE_1415 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/14-15/1"
    Public Const gstr_RTI_EPS_NAMESPACE_1516 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/15-16/1"
    Public Const gstr_RTI_EPS_NAMESPACE_1617 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/16-17/1"
     Public Const gstr_RTI_EPS_NAMESPACE_1718 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/17-18/1"
    
    Public Const gstr_RTI_NINO_VERIFICATION_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/NINOverificationRequest/1"
    ''' <summary>
    ''' The EYU namespaces run up to the year in gstr_LAST_TAX_YEAR_LONG, and none is held for
    ''' gstr_TAX_YEAR_LONG. The trailing version number varies (3 for 1314, 1 for the others), so
    ''' none of them can be built by substituting the year alone.
    ''' </summary>
    Public Const gstr_RTI_EYU_NAMESPACE_1213 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/12-13/1"
    Public Const gstr_RTI_EYU_NAMESPACE_1314 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/13-14/3"
    Public Const gstr_RTI_EYU_NAMESPACE_1415 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/14-15/1"
    Public Const gstr_RTI_EYU_NAMESPACE_1516 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/15-16/1"
    Public Const gstr_RTI_EYU_NAMESPACE_1617 As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/16-17/1"
    
    Public Const gstr_EOY_SCHEMA_VERSION As String = "2004-v1.2"
    Public Const gstr_EOY_TOP_ELEMENT_NAME As String = "EndOfYearReturn"
  
    'Constants for setting gboollnTest
    Public Const glng_GATEWAY_TEST As Integer = 1

    
    Public Const glng_MAX_START_DATE As Short = 5
    Public Const glng_MIN_START_DATE As Short = 20
    ''' <summary>
    ''' A far-future sentinel, whereas gdtm_NOT_DEFINED lies in the distant past, so a &lt; or &gt;
    ''' test treats the two sentinels oppositely. It is a Date, while the three gdtm_ values after
    ''' it are Strings in dd/MM/yyyy form.
    ''' </summary>
    Public Const gdtm_AEO_NOT_DEFINED As Date = #1/1/2100#
    Public Const gdtm_CCAEO_DATE As String = "01/04/1992"
    Public Const gdtm_CTAEO_DATE As String = "01/10/1998"
    Public Const gdtm_CTAEO_POST_APR_2007_DATE As String = "01/04/2007"
  'AEO Consolidation Priority Status Constants
    Public Const gstr_PAEO As String = "PAEO -Priority AEO"
    ''' <summary>
    ''' Each text is an abbreviation, a hyphen and a description, but gstr_PAEO has no space after
    ''' its hyphen. Splitting on " - " returns a single piece for it. In this group, the
    ''' abbreviation is better taken as the text before the first space.
    ''' </summary>
    Public Const gstr_CPAEO As String = "CPAEO - Consolidated Priority AEO"
    Public Const gstr_NPAEO As String = "NPAEO - Non-Priority AEO"
    Public Const gstr_CNPAEO As String = "CNPAEO - Consolidated non-priority AEO"
    
    'AEO Parameters
    Public Const gstr_AE_on_AOS As String = "AE on AOS - Attachment of Earnings on an Admin Order"
    ''' <summary>
    ''' Here the abbreviation before " - " can itself contain spaces (gstr_AE_on_AOS, gstr_DEO_1993,
    ''' gstr_DEO_2012). In this group the abbreviation must be taken by splitting on " - ", not on
    ''' the first space.
    ''' </summary>
    Public Const gstr_CCAEO As String = "CCAEO - Community Charge AEO"
    Public Const gstr_CTAEO As String = "CTAEO - Council Tax AEO"
    Public Const gstr_DEO_1993 As String = "DEO 1993 or 2003 - Deduction from Earnings Order"
    Public Const gstr_SEA As String = "SEA - Scottish Earnings Arrestment Order"
    Public Const gstr_SCMA As String = "SCMA - Scottish Current Maintenance Arrestment Order"
    Public Const gstr_SCAO As String = "SCAO - Scottish Conjoined Arrestment Order"
    Public Const gstr_FAEO As String = "FAEO - Magistrates Courts Fines"
    Public Const gstr_DEO_2012 As String = "DEO 2012 - Child Maintenance Payments"
 
    'DEA Calculation values
    Public Const gstr_DEA_PERCENTAGE As String = "DEA - Percentage"
    Public Const gstr_DEA_PERCENTAGE_HIGHER_RATE As String = "DEA - Higher Rate Percentage"
    Public Const gstr_DEA_FIXED As String = "DEA - Fixed Value"
    ''' <summary>
    ''' A per-day amount held as a Double: seven days give 13.64 × 7 = 95.48. Binary doubles cannot
    ''' hold most such fractions exactly, so results are best rounded to pence before they are
    ''' compared or stored.
    ''' </summary>
    Public Const gdbl_DAILY_PER_SCOTTISH_AEO As Double = 13.64
    
    'Bureau import
    Public Const gstr_BUREAU_CODE_EMPLOYEE_NAME As String = "EMP NAME"
    ''' <summary>
    ''' The holiday hours code is HOL HOURS with a space, and gstr_BUREAU_CODE_HOLIDAY_HOURS_PAY is
    ''' HOLHOURS without one. They are two distinct codes that share the description Holiday Hours
    ''' below.
    ''' </summary>
    Public Const gstr_BUREAU_CODE_EMPLOYEE As String = "EMP NO"
    Public Const gstr_BUREAU_CODE_HOURS As String = "HOURS"
    Public Const gstr_BUREAU_CODE_HOLIDAY_HOURS As String = "HOL HOURS"
   
    Public Const gstr_BUREAU_CODE_TAX_CODE As String = "TAX"
    Public Const gstr_BUREAU_CODE_BANK_SORT_CODE As String = "SORT"
    Public Const gstr_BUREAU_CODE_BANK_ACC_NO As String = "ACC"
    Public Const gstr_BUREAU_CODE_SALARY As String = "SAL"
    Public Const gstr_BUREAU_CODE_HOURLY_RATE As String = "HRRATE"
    Public Const gstr_BUREAU_CODE_HOLIDAY_PAY As String = "HPAY"
    Public Const gstr_BUREAU_CODE_TAXWM As String = "TAXWM"
    Public Const gstr_BUREAU_CODE_W1M1 As String = "W1M1"
    Public Const gstr_BUREAU_CODE_HOL_DAYS As String = "HOL DAYS"
    Public Const gstr_BUREAU_CODE_STD_HOURS As String = "STD HRS"
    Public Const gstr_BUREAU_CODE_BASIC_THIS_PERIOD As String = "BASIC"
    Public Const gstr_BUREAU_CODE_NUMBER_WEEKS As String = "NOWEEKS"
    Public Const gstr_BUREAU_CODE_PAYSLIP_MSG As String = "PAYSLIPMSG"
    Public Const gstr_BUREAU_CODE_SHORTCODE As String = "SHORTCODE"
    Public Const gstr_BUREAU_CODE_AMOUNT As String = "AMOUNT"
    ''' <summary>
    ''' The VAR code's text is RATE and VAR_NAME's is VARNAME, so codes cannot be derived from their
    ''' identifiers.
    ''' </summary>
    Public Const gstr_BUREAU_CODE_VAR As String = "RATE"
    Public Const gstr_BUREAU_CODE_HOL_ACC As String = "HOLACC"
    Public Const gstr_BUREAU_CODE_HOLIDAY_HOURS_PAY As String = "HOLHOURS"
    Public Const gstr_BUREAU_CODE_VAR_NAME As String = "VARNAME"
    Public Const gstr_BUREAU_CODE_COMPANY_REF As String = "COMPANYREF"
   
    '' Bureau import description
    Public Const gstr_BUREAU_DESC_EMPLOYEE_NAME As String = "Employee Name"
    ''' <summary>
    ''' Each description pairs with the code of the same suffix, with three exceptions. The payslip
    ''' message pair is named PAYSLIP_MSG against PAYSLIP_MESSAGE. The two retention descriptions
    ''' have no code. SHORTCODE and AMOUNT have no description.
    ''' </summary>
    Public Const gstr_BUREAU_DESC_EMPLOYEE As String = "Employee Number"
    Public Const gstr_BUREAU_DESC_HOURS As String = "Hours This Period"
    Public Const gstr_BUREAU_DESC_HOLIDAY_HOURS As String = "Holiday Hours"
   
    Public Const gstr_BUREAU_DESC_TAX_CODE As String = "Tax Code"
    Public Const gstr_BUREAU_DESC_BANK_SORT_CODE As String = "Bank Sort Code"
    Public Const gstr_BUREAU_DESC_BANK_ACC_NO As String = "Bank Account Number"
    Public Const gstr_BUREAU_DESC_SALARY As String = "Annual Salary"
    Public Const gstr_BUREAU_DESC_HOURLY_RATE As String = "Hourly Rate"
    Public Const gstr_BUREAU_DESC_HOLIDAY_PAY As String = "Accrued Holiday Paid"
    Public Const gstr_BUREAU_DESC_RETENTION_RELEASED As String = "Retention Released"
    Public Const gstr_BUREAU_DESC_RETENTION_LABOUR As String = "Retention Labour"
    Public Const gstr_BUREAU_DESC_TAXWM As String = "Tax WM"
    Public Const gstr_BUREAU_DESC_W1M1 As String = "W1M1"
    Public Const gstr_BUREAU_DESC_HOL_DAYS As String = "Holiday Days"
    Public Const gstr_BUREAU_DESC_STD_HOURS As String = "Standard Hours"
    Public Const gstr_BUREAU_DESC_BASIC_THIS_PERIOD As String = "Basic this Period"
    Public Const gstr_BUREAU_DESC_NUMBER_WEEKS As String = "Number of Weeks"
    Public Const gstr_BUREAU_DESC_PAYSLIP_MESSAGE As String = "Payslip Message"
    Public Const gstr_BUREAU_DESC_VAR As String = "Variable Rate"
    Public Const gstr_BUREAU_DESC_HOL_ACC As String = "Holiday Accrual"
    Public Const gstr_BUREAU_DESC_HOLIDAY_HOURS_PAY As String = "Holiday Hours"
    Public Const gstr_BUREAU_DESC_VAR_NAME As String = "Variable Name"
    Public Const gstr_BUREAU_DESC_COMPANY_REF As String = "Company Ref"
   
    '' Other batch descriptions
    Public Const gstr_BATCH_IMPORT_FILE_NAME As String = "Import File"
   
    'PayMethod description
    Public Const gstr_PAYMETHOD_BACS As String = "BACS"
    Public Const gstr_PAYMETHOD_NA As String = "N/A"
    Public Const gstr_PAYMETHOD_BOBS As String = "BOBS"
    Public Const gstr_PAYMETHOD_AUTOPAY As String = "Autopay"
   
    '' General constants
    Public Const glng_LOCALE_ILANGUAGE As Short = &H1s
    ''' <summary>
    ''' These are the Windows LCTYPE values passed to GetLocaleInfo. The s suffix makes each hex
    ''' literal a Short, for example &amp;H14s is 20. glng_LOCALE_STIMEFORMAT is written in decimal
    ''' as 4099, which is &amp;H1003.
    ''' </summary>
    Public Const glng_LOCALE_SLANGUAGE As Short = &H2s
    ''' <summary>
    ''' Values at &amp;H1000 and above (&amp;H1001, &amp;H1002, &amp;H1003, &amp;H100F) still fit a
    ''' Short, whose maximum is 32767; the largest, &amp;H100F, is 4111.
    ''' </summary>
    Public Const glng_LOCALE_SENGLANGUAGE As Short = &H1001s
    Public Const glng_LOCALE_SABBREVLANGNAME As Short = &H3s
    Public Const glng_LOCALE_SNATIVELANGNAME As Short = &H4s
    Public Const glng_LOCALE_ICOUNTRY As Short = &H5s
    Public Const glng_LOCALE_SCOUNTRY As Short = &H6s
    Public Const glng_LOCALE_SENGCOUNTRY As Short = &H1002s
    Public Const glng_LOCALE_SABBREVCTRYNAME As Short = &H7s
    Public Const glng_LOCALE_SNATIVECTRYNAME As Short = &H8s
    Public Const glng_LOCALE_IDEFAULTLANGUAGE As Short = &H9s
    Public Const glng_LOCALE_IDEFAULTCOUNTRY As Short = &HAs
    Public Const glng_LOCALE_IDEFAULTCODEPAGE As Short = &HBs
    Public Const glng_LOCALE_SLIST As Short = &HCs '  /* list item separator */
    Public Const glng_LOCALE_IMEASURE As Short = &HDs '  /* 0 = metric, 1 = US */
    Public Const glng_LOCALE_SDECIMAL As Short = &HEs '  /* decimal separator */
    Public Const glng_LOCALE_STHOUSAND As Short = &HFs '  /* thousand separator */
    Public Const glng_LOCALE_SGROUPING As Short = &H10s '  /* digit grouping */
    Public Const glng_LOCALE_IDIGITS As Short = &H11s '  /* number of fractional digits */
    Public Const glng_LOCALE_ILZERO As Short = &H12s '  /* leading zeros for decimal */
    Public Const glng_LOCALE_SNATIVEDIGITS As Short = &H13s '  /* native ascii 0-9 */
    Public Const glng_LOCALE_SCURRENCY As Short = &H14s 
    Public Const glng_LOCALE_SINTLSYMBOL As Short = &H15s 
    Public Const glng_LOCALE_SMONDECIMALSEP As Short = &H16s 
    Public Const glng_LOCALE_SMONTHOUSANDSEP As Short = &H17s 
    Public Const glng_LOCALE_SMONGROUPING As Short = &H18s 
    Public Const glng_LOCALE_ICURRDIGITS As Short = &H19s 
    Public Const glng_LOCALE_IINTLCURRDIGITS As Short = &H1As 
    Public Const glng_LOCALE_ICURRENCY As Short = &H1Bs '  /* positive currency mode */
    Public Const glng_LOCALE_INEGCURR As Short = &H1Cs '  /* negative currency mode */
    Public Const glng_LOCALE_SDATE As Short = &H1Ds 
    Public Const glng_LOCALE_STIME As Short = &H1Es 
    Public Const glng_LOCALE_SSHORTDATE As Short = &H1Fs 
    Public Const glng_LOCALE_SLONGDATE As Short = &H20s 
    Public Const glng_LOCALE_STIMEFORMAT As Short = 4099
    Public Const glng_LOCALE_IDATE As Short = &H21s 
    Public Const glng_LOCALE_ILDATE As Short = &H22s 
    Public Const glng_LOCALE_ITIME As Short = &H23s 
    Public Const glng_LOCALE_ICENTURY As Short = &H24s 
    Public Const glng_LOCALE_ITLZERO As Short = &H25s 
    Public Const glng_LOCALE_IDAYLZERO As Short = &H26s 
    Public Const glng_LOCALE_IMONLZERO As Short = &H27s 
    Public Const glng_LOCALE_S1159 As Short = &H28s '  /* AM designator */
    Public Const glng_LOCALE_S2359 As Short = &H29s '  /* PM designator */
    Public Const glng_LOCALE_SDAYNAME1 As Short = &H2As '  /* long name for Monday */
    Public Const glng_LOCALE_SDAYNAME2 As Short = &H2Bs '  /* long name for Tuesday */
    Public Const glng_LOCALE_SDAYNAME3 As Short = &H2Cs '  /* long name for Wednesday */
    Public Const glng_LOCALE_SDAYNAME4 As Short = &H2Ds '  /* long name for Thursday */
    Public Const glng_LOCALE_SDAYNAME5 As Short = &H2Es '  /* long name for Friday */
    Public Const glng_LOCALE_SDAYNAME6 As Short = &H2Fs '  /* long name for Saturday */
    Public Const glng_LOCALE_SDAYNAME7 As Short = &H30s '  /* long name for Sunday */
    Public Const glng_LOCALE_SABBREVDAYNAME1 As Short = &H31s '  /* abbreviated name for Monday */
    Public Const glng_LOCALE_SABBREVDAYNAME2 As Short = &H32s '  /* abbreviated name for Tuesday */
    Public Const glng_LOCALE_SABBREVDAYNAME3 As Short = &H33s '  /* abbreviated name for Wednesday */
    Public Const glng_LOCALE_SABBREVDAYNAME4 As Short = &H34s '  /* abbreviated name for Thursday */
    Public Const glng_LOCALE_SABBREVDAYNAME5 As Short = &H35s '  /* abbreviated name for Friday */
    Public Const glng_LOCALE_SABBREVDAYNAME6 As Short = &H36s '  /* abbreviated name for Saturday */
    Public Const glng_LOCALE_SABBREVDAYNAME7 As Short = &H37s '  /* abbreviated name for Sunday */
    Public Const glng_LOCALE_SMONTHNAME1 As Short = &H38s '  /* long name for January */
    Public Const glng_LOCALE_SMONTHNAME2 As Short = &H39s '  /* long name for February */
    Public Const glng_LOCALE_SMONTHNAME3 As Short = &H3As '  /* long name for March */
    Public Const glng_LOCALE_SMONTHNAME4 As Short = &H3Bs '  /* long name for April */
    Public Const glng_LOCALE_SMONTHNAME5 As Short = &H3Cs '  /* long name for May */
    Public Const glng_LOCALE_SMONTHNAME6 As Short = &H3Ds '  /* long name for June */
    Public Const glng_LOCALE_SMONTHNAME7 As Short = &H3Es '  /* long name for July */
    Public Const glng_LOCALE_SMONTHNAME8 As Short = &H3Fs '  /* long name for August */
    Public Const glng_LOCALE_SMONTHNAME9 As Short = &H40s '  /* long name for September */
    Public Const glng_LOCALE_SMONTHNAME10 As Short = &H41s '  /* long name for October */
    Public Const glng_LOCALE_SMONTHNAME11 As Short = &H42s '  /* long name for November */
    Public Const glng_LOCALE_SMONTHNAME12 As Short = &H43s '  /* long name for December */
    Public Const glng_LOCALE_SABBREVMONTHNAME1 As Short = &H44s '  /* abbreviated name for January */
    Public Const glng_LOCALE_SABBREVMONTHNAME2 As Short = &H45s '  /* abbreviated name for February */
    Public Const glng_LOCALE_SABBREVMONTHNAME3 As Short = &H46s '  /* abbreviated name for March */
    Public Const glng_LOCALE_SABBREVMONTHNAME4 As Short = &H47s '  /* abbreviated name for April */
    Public Const glng_LOCALE_SABBREVMONTHNAME5 As Short = &H48s '  /* abbreviated name for May */
    Public Const glng_LOCALE_SABBREVMONTHNAME6 As Short = &H49s '  /* abbreviated name for June */
    Public Const glng_LOCALE_SABBREVMONTHNAME7 As Short = &H4As '  /* abbreviated name for July */
    Public Const glng_LOCALE_SABBREVMONTHNAME8 As Short = &H4Bs '  /* abbreviated name for August */
    Public Const glng_LOCALE_SABBREVMONTHNAME9 As Short = &H4Cs '  /* abbreviated name for September */
    Public Const glng_LOCALE_SABBREVMONTHNAME10 As Short = &H4Ds '  /* abbreviated name for October */
    Public Const glng_LOCALE_SABBREVMONTHNAME11 As Short = &H4Es '  /* abbreviated name for November */
    Public Const glng_LOCALE_SABBREVMONTHNAME12 As Short = &H4Fs '  /* abbreviated name for December */
    ''' <summary>
    ''' &amp;H100F is 4111, far above the sequence &amp;H44–&amp;H4F before it, so month-name
    ''' indexes cannot be computed by counting on from the twelfth month.
    ''' </summary>
    Public Const glng_LOCALE_SABBREVMONTHNAME13 As Short = &H100Fs '  /* native name for 13th month (if any) */

    ''' <summary>
    ''' These are locale identifiers, not LCTYPE items: &amp;H800 (2048) is the system default and
    ''' &amp;H400 (1024) is the user default. They are the first argument to GetLocaleInfo, and the
    ''' values above are the second.
    ''' </summary>
    Public Const glng_LOCALE_SYSTEM_DEFAULT As Integer = &H800
    Public Const glng_LOCALE_USER_DEFAULT As Integer = &H400
    
    ''' <summary>
    ''' Character codes of the arithmetic signs: 42 is *, 43 is +, 45 is -, 47 is / and 61 is =.
    ''' Chr(42) gives "*" and Asc("*") gives 42.
    ''' </summary>
    Public Const glng_ASCII_TIMES As Short = 42
    Public Const glng_ASCII_PLUS As Short = 43
    Public Const glng_ASCII_MINUS As Short = 45
    Public Const glng_ASCII_DIVIDE As Short = 47
    Public Const glng_ASCII_EQUALS As Short = 61
    
    '' Setup options
    Public Const glng_COMPANY_MAINTENANCE As Integer = 1
    ''' <summary>
    ''' Setup option numbers count separator entries as well as real options, so each value is a
    ''' position in the list. Inserting an entry means shifting every later number.
    ''' </summary>
    Public Const glng_FILE_SEPARATOR1 As Integer = 2
    Public Const glng_DIV_DEPT_LOC_GL_CODES As Integer = 3
    Public Const glng_FILE_SEPARATOR2 As Integer = 4
    Public Const glng_STANDARD_GL_CLODES As Integer = 5
    Public Const glng_ADDITIONS_AND_DEDUCTIONS As Integer = 6
    Public Const glng_PENSIONS As Integer = 7
    Public Const glng_FILE_SEPARATOR3 As Integer = 8
    Public Const glng_BULK_AMENDMENTS As Integer = 9
    Public Const glng_FILE_SEPARATOR5 As Integer = 10
    Public Const glng_DISPLAY_PREFERENCES As Integer = 11
    
    Public Const glng_FILE_SEPARATOR6 As Integer = 12
    Public Const glng_TRANSFER_EMPLOYEES As Integer = 13
    Public Const glng_DUPLICATE_COMPANY As Integer = 14
    
    Public Const glng_FILE_SEPARATOR7 As Integer = 15
    ''' <summary>
    ''' Four of these are Short while their neighbours are Integer; the values still run on in one
    ''' sequence from 15 to 20.
    ''' </summary>
    Public Const glng_IR_PAYMENT As Short = 16
    Public Const glng_IR_INFO_ON_MAKING_PAYMENTS As Short = 17
    Public Const glng_IR_PAYMENT_OF_PAYE As Short = 18
    Public Const glng_IR_PAYING_BY_DEBIT_CARD As Short = 19
    Public Const glng_IR_BACS As Integer = 20
    Public Const glng_FILE_SEPARATOR8 As Integer = 21
    Public Const glng_BUREAU_DETAILS As Integer = 22
    Public Const glng_FILE_SEPARATOR9 As Integer = 23
    Public Const glng_PAY_SELECTED_COMPANIES As Integer = 24
    Public Const glng_SECTIONS As Integer = 25
    Public Const glng_FILE_SEPARATOR10 As Integer = 26
    Public Const glng_EOY_TOTALS As Integer = 27
    Public Const glng_FILE_SEPARATOR11 As Integer = 28
    Public Const glng_PAY_AND_BILL As Integer = 29
    Public Const glng_MANUAL_INVOICE As Integer = 30

    '' Batch
    Public Const lng_BATCH_CREATE_IMPORT_FILE As Integer = 1
    ''' <summary>
    ''' The lng_ prefix notwithstanding, these are Public like everything else in the module; batch
    ''' options run from 1 to 9.
    ''' </summary>
    Public Const lng_BATCH_IMPORT As Integer = 2
    Public Const lng_BATCH_SELECTION As Integer = 3
    Public Const lng_BATCH_RECORD_BATCH_INPUT As Integer = 4
    Public Const lng_BATCH_BULK_PROCESS As Integer = 5
    Public Const lng_BATCH_EXTRA_INPUT_TYPE As Integer = 6
    Public Const lng_BATCH_EMPLOYEE_UPDATE As Integer = 7
    Public Const lng_BATCH_DELETE_PROCESSED As Integer = 8
   Public Const lng_BATCH_COMPANY_UPDATE As Integer = 9

    '  'FBI
    Public Const lng_FBI_SETUP As Integer = 1
    Public Const lng_FBI_FILE_SEPARATOR1 As Integer = 2
    Public Const lng_FBI_EOY_TOTALS As Integer = 3
    Public Const lng_FBI_EOY_VALIDATION As Integer = 4
    Public Const lng_FBI_ENTER_P38A As Integer = 5
    Public Const lng_FBI_SUBMIT_TO_HMRC As Integer = 6
    Public Const lng_FBI_SCHEDULE_SUBMISSION As Integer = 7
    Public Const lng_FBI_FILE_SEPARATOR2 As Integer = 8
    Public Const lng_FBI_STATUS_REPORTS As Integer = 9
    Public Const lng_FBI_QUERY_SUBMISSION_STATUS As Integer = 10
    Public Const lng_FBI_VIEW_RESPONSES As Integer = 11
    Public Const lng_FBI_DECLARATIONS_PRINT As Integer = 12
    
    '' FBI submission status
    Public Const lng_FBI_STATUS_REPORT_EOY As Integer = 1
    Public Const lng_FBI_STATUS_REPORT_P38A As Integer = 2
    Public Const lng_FBI_STATUS_REPORT_P45_PART_1 As Integer = 3
    Public Const lng_FBI_STATUS_REPORT_P45_PART_3 As Integer = 4
    Public Const lng_FBI_STATUS_REPORT_P46_STARTER As Integer = 5
    Public Const lng_FBI_STATUS_REPORT_P46_EXPAT As Integer = 6
    Public Const lng_FBI_STATUS_REPORT_P46_PENSION As Integer = 7
    Public Const lng_FBI_STATUS_REPORT_WNU As Integer = 8
    Public Const lng_FBI_STATUS_MONTHLY_RETURN As Integer = 9
    Public Const lng_FBI_STATUS_VERIFICATION As Integer = 10
    
    '' Employee main menu options
    Public Const lng_EMPLOYEE_MAINTENANCE As Integer = 1
    ''' <summary>
    ''' Employee menu numbers run from 1 to 14, with separators taking 4, 6 and 12.
    ''' </summary>
    Public Const lng_EMPLOYEE_BROUGHT_FORWARD As Integer = 2
    Public Const lng_EMPLOYEE_SUBCONTRACTOR_DETAILS As Integer = 3
    Public Const lng_EMPLOYEE_FILE_SEPARATOR1 As Integer = 4
    Public Const lng_EMPLOYEE_ABSENCE_RECORDING As Integer = 5
    Public Const lng_EMPLOYEE_FILE_SEPARATOR2 As Integer = 6
    Public Const lng_EMPLOYEE_LOAD_EMPLOYEE As Integer = 7
    Public Const lng_EMPLOYEE_OPEN_AND_PAY_EMPLOYEE As Integer = 8
    Public Const lng_EMPLOYEE_CLOSE_PAY_PERIOD As Integer = 9
    Public Const lng_EMPLOYEE_BACK_PROCESS As Integer = 10
    Public Const lng_EMPLOYEE_SECOND_PAYMENT As Integer = 11
    Public Const lng_EMPLOYEE_FILE_SEPARATOR3 As Integer = 12
    Public Const lng_EMPLOYEE_DELETE As Integer = 13
    Public Const lng_EMPLOYEE_DUPLICATE_EMPLOYEE As Integer = 14
    
    ''' <summary>
    ''' A second list that starts again at 1, so a number alone does not say which list it belongs
    ''' to.
    ''' </summary>
    Public Const lng_HOLIDAY_MAINTENANCE As Integer = 1
    Public Const lng_BULK_PAY_AMENDMENTS As Integer = 2
    Public Const lng_BULK_EMPLOYEE_PASSWORDS As Integer = 3
    Public Const lng_BULK_EMPLOYEE_ADD_DED As Integer = 4
    Public Const lng_BULK_ADD_DED As Integer = 5
    Public Const lng_BULK_RESET_HOLIDAY As Integer = 6
   
    '' Section menu
    Public Const lng_SECTION_MAINTENANCE As Integer = 1
    Public Const lng_COMPANY_SECTIONS As Integer = 2
    Public Const lng_CURRENT_SECTION As Integer = 3
    Public Const lng_DELETE_UNUSED_SECTION As Integer = 4
                                                                        
    '' Help options
    Public Const glng_TAX_PERIODS As Integer = 1
    Public Const glng_RATES As Integer = 2
    Public Const glng_HELP_FILE_SEPARATOR1 As Integer = 3
    Public Const glng_HELP_TOPICS As Integer = 4
    Public Const glng_HELP_FILE_SEPARATOR2 As Integer = 5
    Public Const glng_SUPPORT As Integer = 6
    Public Const glng_ONLINE_SUPPORT As Integer = 7
    Public Const glng_BULLETIN As Integer = 8
    Public Const glng_RELEASE_NOTES As Integer = 9
    Public Const glng_ABOUT As Integer = 10
  
    '' Admin options
    Public Const glng_ADMIN_REGISTRATION As Integer = 1
    ''' <summary>
    ''' Admin numbers run to 40, with 18, 34, 36 and 38 unused. Separators and options share the
    ''' sequence, so a number does not reveal whether its entry is a separator.
    ''' </summary>
    Public Const glng_ADMIN_LICENSE_RENEWAL As Integer = 2
    Public Const glng_ADMIN_SYSTEM_OPTIONS As Integer = 3
    Public Const glng_ADMIN_USER_MANAGEMENT As Integer = 4
    Public Const glng_ADMIN_DEFAULT_USER_MANAGEMENT_SETTINGS As Integer = 5
    Public Const glng_ADMIN_DEFAULT_COMPANY As Integer = 6
    Public Const glng_ADMIN_UNLOCK_ALL As Integer = 7
    Public Const glng_ADMIN_SEPARATOR0 As Integer = 8
    Public Const glng_ADMIN_CHANGE_PASSWORD As Integer = 9
    Public Const glng_ADMIN_SEPARATOR1 As Integer = 10
    Public Const glng_ADMIN_PAYROLL_STATUS As Integer = 11
    Public Const glng_ADMIN_COMPANY_LIST As Integer = 12
    Public Const glng_ADMIN_SEPARATOR2 As Integer = 13
    Public Const glng_ADMIN_POST_BUDGET As Integer = 14
    Public Const glng_ADMIN_SEPARATOR3 As Integer = 15
    Public Const glng_ADMIN_ARCHIVE As Integer = 16
    Public Const glng_ADMIN_SEPARATOR4 As Integer = 17
    Public Const glng_ADMIN_SEPARATOR5 As Integer = 19
    Public Const glng_ADMIN_PERSONNELMANAGER As Integer = 20
    Public Const glng_ADMIN_SEPARATOR6 As Integer = 21
    Public Const glng_ADMIN_DATA_CONVERSION As Integer = 22
    Public Const glng_ADMIN_COMPACT_REPAIR As Integer = 23
    Public Const glng_ADMIN_SEPARATOR7 As Integer = 24
    Public Const glng_ADMIN_BANK_MAINTENANCE As Integer = 25
    Public Const glng_ADMIN_SEPARATOR8 As Integer = 26
    Public Const glng_ADMIN_AUDIT_TRAIL As Integer = 27
    Public Const glng_ADMIN_CLEARBF As Integer = 28
    Public Const glng_ADMIN_SEPARATOR9 As Integer = 29
    Public Const glng_ADMIN_BUILD_COMPANY_INDEX As Integer = 30
    Public Const glng_ADMIN_CLEAR_COMPANY_INDEX As Integer = 31
    Public Const glng_ADMIN_SEPARATOR10 As Integer = 32
    Public Const glng_ADMIN_CLEAR_EOY_VALIDATION As Integer = 33
    Public Const glng_ADMIN_REINDEX_AND_SHRINK As Integer = 35
    Public Const glng_ADMIN_HARDWARE_REPORT As Integer = 37
    Public Const glng_ADMIN_UPDATE_STATISTICS As Integer = 39
    Public Const glng_ADMIN_INSTALL_LATEST_UPDATE As Integer = 40

    '' Archive groups
    Public Const glng_ADMIN_PURGE_AUDIT As Integer = 1
    ''' <summary>
    ''' Each small group from here on restarts at 1, so the same number means different options in
    ''' different groups, and only the identifier shows the group.
    ''' </summary>
    Public Const glng_ADMIN_PURGE_ERRORLOG As Integer = 2

    '' Export
    Public Const glng_ADMIN_LINK_STATUS As Integer = 1
    Public Const glng_ADMIN_REFRESH_DATA As Integer = 2
    Public Const glng_ADMIN_EXPORT_ALL_DATA As Integer = 3

    '' Data conversion
    Public Const glng_ADMIN_DATA_CONVERSION_YEAR As Integer = 1
    Public Const glng_ADMIN_COMPANY_IMPORT As Integer = 2
    Public Const glng_ADMIN_COMPANY_CSV_EXPORT As Integer = 3
    Public Const glng_ADMIN_MYOB_PAYROLL_MIGRATION As Integer = 4
    Public Const glng_ADMIN_MYOB_ACCOUNTING_PLUS_MIGRATION As Integer = 5
    Public Const glng_ADMIN_MIGRATE_FROM_INTEX_PEGASUS As Integer = 6
    
   'Message Notification
    Public Const glng_MESSAGE_RECEIPT_DOWNLOAD As Short = 1
    ''' <summary>
    ''' Short values, starting at 1 like the other small groups.
    ''' </summary>
    Public Const glng_MESSAGE_RECEIPT_COMPANY As Short = 2
  
   
    '' Message receipt
    Public Const glng_MESSAGE_RECEIPT_UNMATCHED_COMPANY_REPORT As Short = 1
    Public Const glng_MESSAGE_RECEIPT_EMPLOYEE_ANOMALY_REPORT As Short = 2
    Public Const glng_MESSAGE_RECEIPT_P6_REPORT As Short = 3
    Public Const glng_MESSAGE_RECEIPT_P9_REPORT As Short = 4
    Public Const glng_MESSAGE_RECEIPT_SL1_REPORT As Short = 5
    Public Const glng_MESSAGE_RECEIPT_SL2_REPORT As Short = 6
    Public Const glng_MESSAGE_RECEIPT_NOTIFICATIONS_REPORT As Short = 7
    
    ' Personnel Reports
    Public Const glng_PRO_HOLIDAY_CREDITS As Integer = 1
    ''' <summary>
    ''' Personnel report positions run from 1 to 28, with separators at 4, 8, 12, 17, 22 and 26.
    ''' </summary>
    Public Const glng_PRO_DETAILED_HOLIDAY_CREDITS As Integer = 2
    Public Const glng_PRO_HOLIDAY_CREDITS_SUMMARY As Integer = 3
    Public Const glng_PRO_SEPARATOR_1 As Integer = 4
    Public Const glng_PRO_RETENTION As Integer = 5
    Public Const glng_PRO_RETENTION_DETAIL As Integer = 6
    Public Const glng_PRO_RETENTION_SUMMARY As Integer = 7
    Public Const glng_PRO_SEPARATOR_2 As Integer = 8
    Public Const glng_PRO_PENSION_SUMMARY_YTD As Integer = 9
    Public Const glng_PRO_RECONCILIATION_REPORT As Integer = 10
    Public Const glng_PRO_PAYSLIPS_SUMMARY As Integer = 11
    Public Const glng_PRO_SEPARATOR_3 As Integer = 12
    Public Const glng_PRO_DEPT_COSTING_SUMMARY As Integer = 13
    Public Const glng_PRO_DEPT_COSTING_TOTAL As Integer = 14
    Public Const glng_PRO_DEPT_COSTING_DETAIL As Integer = 15
    Public Const glng_PRO_EMPLOYEE_COST_REPORT As Integer = 16
    Public Const glng_PRO_SEPARATOR_4 As Integer = 17
    Public Const glng_PRO_EMPLOYEE_DETAIL_LIST As Integer = 18
    Public Const glng_PRO_NEW_EMPLOYEES As Integer = 19
    Public Const glng_PRO_NEW_EMPLOYEE_RECORD_CARDS As Integer = 20
    Public Const glng_PRO_LEFT_EMPLOYEE_RECORD_CARDS As Integer = 21
    Public Const glng_PRO_SEPARATOR_5 As Integer = 22
    Public Const glng_PRO_AVERAGE_HOURS As Integer = 23
    Public Const glng_PRO_BACS_AUTHORISATION As Integer = 24
    Public Const glng_PRO_EMPLOYEE_ADDRESS_LIST As Integer = 25
    Public Const glng_PRO_SEPARATOR_6 As Integer = 26
    Public Const glng_PRO_USER_DEFINED As Integer = 27
    'ISD 1492 job costing
    Public Const glng_PRO_JOB_COSTING As Integer = 28
                              
    'Personnel Exports
    Public Const glng_PRO_EXPORT_PAY_SPREADSHEET As Integer = 1
    Public Const glng_PRO_EXPORT_PENSION_YTD As Integer = 2
    Public Const glng_PRO_EXPORT_PENSION_YTD_SPREADSHEET As Integer = 3
    Public Const glng_PRO_EXPORT_EMPLOYEE_COST_SPREADSHEET As Integer = 4
    Public Const glng_PRO_EXPORT_PENSION_SUBMISSION_EXPORT As Integer = 5
    'Global Options
    Public Const glng_GLOBAL_PAYSLIPS As Integer = 1
    ''' <summary>
    ''' Global option positions run from 1 to 30, with separators at 3, 8, 10, 15, 20 and 22.
    ''' </summary>
    Public Const glng_GLOBAL_PAYSLIP_NOT_EMAILED As Integer = 2
    Public Const glng_GLOBAL_SEPARATOR_1 As Integer = 3
    Public Const glng_GLOBAL_P11_COMBO As Integer = 4
    Public Const glng_GLOBAL_P11_NI As Integer = 5
    Public Const glng_GLOBAL_P11_TAX As Integer = 6
    Public Const glng_GLOBAL_P11_EXPORT As Integer = 7
    Public Const glng_GLOBAL_SEPARATOR_2 As Integer = 8
    Public Const glng_GLOBAL_P45 As Integer = 9
    Public Const glng_GLOBAL_SEPARATOR_3 As Integer = 10
    Public Const glng_GLOBAL_P14_P60 As Integer = 11
    Public Const glng_GLOBAL_IR_REM As Integer = 12
    Public Const glng_GLOBAL_P60_PRESSURE_SEAL As Integer = 13
    Public Const glng_GLOBAL_P60 As Integer = 14
    Public Const glng_GLOBAL_SEPARATOR_4 As Integer = 15
    Public Const glng_GLOBAL_EMPLOYEE_LIST As Integer = 16
    Public Const glng_GLOBAL_EMPLOYEE_DETAILS As Integer = 17
    Public Const glng_GLOBAL_EMPLOYEE_YTD As Integer = 18
    Public Const glng_GLOBAL_NEW_EMPLOYEE As Integer = 19
    Public Const glng_GLOBAL_SEPARATOR_5 As Integer = 20
    Public Const glng_GLOBAL_EXCEPTION_REPORTS As Integer = 21
    Public Const glng_GLOBAL_SEPARATOR_6 As Integer = 22
    Public Const glng_GLOBAL_COMPANY_LIST As Integer = 23
    Public Const glng_GLOBAL_PAYROLL_SUMMARY As Integer = 24
    Public Const glng_GLOBAL_COMPANY_DIV_DEPT_LOC_TOTALS As Integer = 25
    Public Const glng_GLOBAL_PAYSLIP_SUMMARY As Integer = 26
    Public Const glng_GLOBAL_BACS_LIST As Integer = 27
    Public Const glng_GLOBAL_PAY_SPREADSHEET As Integer = 28
    Public Const glng_GLOBAL_CLEAR_ALEADY_PRINTED As Integer = 29
    Public Const glng_GLOBAL_START_DOCS_NOT_REC As Integer = 30
    
    '' Setup tabs
    Public Const glng_COMPANY_TAB_GENERAL As Integer = 0
    ''' <summary>
    ''' Tab numbers start at 0, unlike the menu numbers, and jump from 1 to 5.
    ''' </summary>
    Public Const glng_COMPANY_TAB_TAX As Integer = 1
    Public Const glng_COMPANY_TAB_CONTACT As Integer = 5
  
    'Employer Contributions takes precedence over employee all inclusive costs
    'Used for tax purposes so NI is calculated correctly
    Public Const gstr_COUT_EMPLOYER_ONLY_RATE As String = "c - (COSR) C/out Employer Only Rate"
    'Absence Types Constants
    Public Const gstr_ABSENCE_AUTHORISED As String = "Authorised"
    Public Const gstr_ABSENCE_UNAUTHORISED As String = "Unauthorised"
    Public Const gstr_ABSENCE_SICK_LEAVE As String = "Sick Leave"
    Public Const gstr_ABSENCE_ADOPTION_LEAVE As String = "Adoption Leave"
    Public Const gstr_ABSENCE_MATERNITY_LEAVE As String = "Maternity Leave"
    Public Const gstr_ABSENCE_PATERNITY_LEAVE As String = "Paternity Leave"
    Public Const gstr_ABSENCE_SHARED_PARENTAL_LEAVE As String = "Shared Parental Leave"
    Public Const gstr_ABSENCE_HOLIDAY As String = "Holiday"
  
    'Employee Personal Details Validation Constants

    Public Const gstr_FORENAME_VALIDATION As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-"
    ''' <summary>
    ''' Only upper-case letters, the apostrophe and the hyphen are listed, with no space or lower
    ''' case; the forename and surname sets are identical. A character-by-character membership test,
    ''' such as InStr against this text, rejects "a" or a space unless the name is upper-cased
    ''' first.
    ''' </summary>
    Public Const gstr_SURNAME_VALIDATION As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-"
    'Permitted characters for the Staff Number
    Public Const gstr_STAFF_NUMBER_VALIDATION As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890~!@$%&()*+,-./:;<=>?[\]^_{}"
    'Address Validation Constants
    Public Const gstr_ADDRESS_VALIDATION As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?"
    '  CD-Rom types
    Public Const glng_DRIVE_TYPE_UNKNOWN As Integer = 0
    ''' <summary>
    ''' Numbered like Drive.DriveType in the Scripting runtime, from 0 for unknown to 5 for a RAM
    ''' disk. The Win32 GetDriveType function uses a different scale, with 1 for no root directory
    ''' and 2 for removable.
    ''' </summary>
    Public Const glng_DRIVE_TYPE_REMOVABLE As Integer = 1
    Public Const glng_DRIVE_TYPE_FIXED As Integer = 2
    Public Const glng_DRIVE_TYPE_NETWORK As Integer = 3
    Public Const glng_DRIVE_TYPE_CD_ROM As Integer = 4
    Public Const glng_DRIVE_TYPE_RAM_DISK As Integer = 5
    '  Printing Constants
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP As String = "Payslips QC01"
    Public Const gstr_PAYSLIP_TYPE_ADDRESS As String = "Address Payslips QC11"
    Public Const gstr_PAYSLIP_TYPE_SECURITY As String = "Security Payslip (Dot Matrix) QC33"
    Public Const gstr_PAYSLIP_TYPE_PRESSURE_SEAL As String = "Pressure Seal Payslip"
    Public Const gstr_PAYSLIP_TYPE_PRESSURE_SEAL_OPHZ1 As String = "Pressure Seal Payslip OPHZ"
    Public Const gstr_PAYSLIP_TYPE_SAGE_SECURITY As String = "Sage Style Security (Dot Matrix) SE33"
    Public Const gstr_PAYSLIP_TYPE_SAGE_ADDRESS As String = "Sage Style Address (Dot Matrix) SE37"
    Public Const gstr_PAYSLIP_TYPE_EMPLOYEE_PAY_ADVICE As String = "Employee Pay Advice " 'MUST INCLUDE SPACE AT END FOR CHILD REPORTING
    ''' <summary>
    ''' Unlike most payslip types, this text does not equal any report description; R54's
    ''' description is the bare word Payslip.
    ''' </summary>
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP_TALMEVIK As String = "Cynetec Payslip"
    Public Const gstr_PAYSLIP_TYPE_MAILER_PAYSLIP As String = "Master Mailer"
    Public Const gstr_PAYSLIP_TYPE_MULTI_PERIOD_PAYSLIP As String = "Multi Period Payslip"
    Public Const gstr_PAYSLIP_TYPE_JSA_MONTHLY_PAYSLIP As String = "Custom Monthly Payslip"
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP_CHEQUE As String = "Payslip Cheque"
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP_UMBRELLA As String = "Umbrella Payslip"
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP_CL_95 As String = "Payslip CL 95"
    ''' <summary>
    ''' No report description in this module holds this text, so it cannot be matched to a report by
    ''' its description.
    ''' </summary>
    Public Const gstr_PAYSLIP_TYPE_PAYSLIP_UMBRELLA_2 As String = "Umbrella 2"
    Public Const gstr_EMPLOYEE_PAY_RATE_CHANGE As String = "Employee Pay Rate changes within pay period. This will not be a Pro-Rata Rate change."
    Public Const gstr_NEST_ANOMALY_MESSAGE As String = "Nest Current Scheme Setup Details to be retrieved for employee before processing payroll."
    Public Const gstr_EMPLOYEE_HAS_NO_STD_HOURS As String = "Employee has no standard hours."
    
    'Company Setup Bacs Integration Constants
    Public Const gstr_PROC_NAME As String = "SetCompanyBacsFormat"
    ''' <summary>
    ''' Bank format names are display texts, and several do not echo their identifier. Refer to them
    ''' by constant rather than reconstructing the text from the name.
    ''' </summary>
    Public Const gstr_STANDARD As String = "Standard Format"
    Public Const gstr_BARCLAYS As String = "Barclays Business Master Format"
    Public Const gstr_WEB_BACS As String = "Web BACS"
    Public Const gstr_GENIE As String = "BACS Genie"
    Public Const gstr_HSBC As String = "HSBC"
    Public Const gstr_NATWEST As String = "NATWEST"
    Public Const gstr_PT2000 As String = "PT2000"
    Public Const gstr_HOBS As String = "HOBS"
    Public Const gstr_HEXAGON As String = "HSBCnet"
    Public Const gstr_LLOYDS As String = "Lloyds PayLink"
    Public Const gstr_ROYLINE As String = "RoyLine"
    Public Const gstr_ALLIED_IRISH_BANK As String = "AIB CSV Std 2"
  ' Constants for new Bacs formats to be incuded in the list
    Public Const gstr_NATWEST_BANKLINE As String = "NatWest BankLine"
    Public Const gstr_COUTTS_CROWNLINE As String = "Coutts Crownline"
    Public Const gstr_APACS_18 As String = "Apacs 18"
    Public Const gstr_NAB As String = "NAB"
    Public Const gstr_NATWEST_BANKLINE_INTERNET   As String = "NatWest BankLine (internet)"
    Public Const gstr_BANK_OF_SCOTLAND As String = "Bank of Scotland"
    Public Const gstr_CLYDESDALE_BANK As String = "Clydesdale Bank EFT"
    Public Const gstr_BACSTEL_IP_RTI As String = "BACSTEL-IP RTI"
    Public Const gstr_NORTHERN_BANK As String = "Northern Bank"
    Public Const gstr_BARCLAYS_INTERNET_BANKING As String = "Barclays Internet Banking"
    Public Const gstr_LLOYDS_COL As String = "New Lloyds Commercial Banking"
    Public Const gstr_SANTANDER_CONNECT As String = "Santander Connect"
    Public Const gstr_SEB As String = "SEB"
    Public Const gstr_LlOYDS_COMMERCIAL_BANKING_ONLINE As String = "Lloyds Online Commercial Banking"
    Public Const gstr_SHIPLEY As String = "Shipley"
    ''' <summary>
    ''' Kept as a six-character String so its leading zero survives; as a number it would lose a
    ''' digit. gstr_CUMBERNAULD_SORT_CODE holds the same text.
    ''' </summary>
    Public Const gstr_SHIPLEY_SORT_CODE As String = "083210"
    ''' <summary>
    ''' An eight-digit account number held as an Integer, comfortably below the Integer maximum of
    ''' 2147483647. Unlike the sort code, it would lose any leading zero.
    ''' </summary>
    Public Const glng_SHIPLEY_ACCOUNT_NUMBER As Integer = 12001020
    
    Public Const gstr_CUMBERNAULD As String = "Cumbernauld"
    ''' <summary>
    ''' Same sort code text as gstr_SHIPLEY_SORT_CODE; only the account numbers tell these two
    ''' entries apart.
    ''' </summary>
    Public Const gstr_CUMBERNAULD_SORT_CODE As String = "083210"
    Public Const glng_CUMBERNAULD_ACCOUNT_NUMBER As Integer = 12001039
    
    'Exports constant aloghthm - table value
    Public Const glng_PAY_SS As Integer = 1
    Public Const glng_PAY_SS_EMPLOYEE_COST As Integer = 2
    Public Const glng_P11_COMBO_EXPORT As Integer = 3
    Public Const glng_PEN_SUB_EXPORT As Integer = 4
    ''' <summary>
    ''' Declared Long while the rest of the export numbers are Integer, although 5 continues the
    ''' same 1-to-5 sequence.
    ''' </summary>
    Public Const glng_COMPARE_GROSS_NET_PAY As Long = 5
    Public Const gstr_PDF_PRO As String = "eDocPrinter PDF Pro"
   
    'Parameter number for sick pay function
    Public Const glng_SSP_QUALIFYING_DAYS As Integer = 62
    
    ' rename the recovery files to come out as required
    '  Scheduled Releases
    Public Const gstr_SCHEDULED_XML As String = "Scheduled "
    ''' <summary>
    ''' These file-name prefixes end in a space, so the next part of the name follows after a space.
    ''' gstr_CIS_MONTHLY_RETURN and the three RTI prefixes end without one.
    ''' </summary>
    Public Const gstr_P451 As String = "P45(1) "
    Public Const gstr_P453 As String = "P45(3) "
    Public Const gstr_P46_FILE_NAME As String = "P46 "
    Public Const gstr_P46_EXPAT_FILE_NAME As String = "P46Expat "
    Public Const gstr_P46_PENSION_FILE_NAME As String = "P46Pension "
    Public Const gstr_WNU_FILE_NAME As String = "WNU "
    Public Const gstr_EMP_LIST As String = "Emp List XML "
    Public Const gstr_CIS_VERIFICATION As String = "CIS Verification "
    Public Const gstr_CIS_MONTHLY_RETURN As String = "CIS Monthly Return"
    Public Const gstr_RTIFPS As String = "RTIFPS"
    Public Const gstr_RTIEAS As String = "RTIEAS"
    Public Const gstr_RTIEPS As String = "RTIEPS"
    '
    Public Const XPATH_ERROR_NUMBER As String = "/GovTalkMessage/Body/ErrorResponse/Error/Number"
    ''' <summary>
    ''' Absolute XPath 1.0 paths from the root element. Unprefixed names match only elements in no
    ''' namespace, so if a response declares a default namespace, these select nothing unless a
    ''' namespace manager and prefixes are used.
    ''' </summary>
    Public Const XPATH_ERROR_TEXT As String = "/GovTalkMessage/Body/ErrorResponse/Error/Text"
    Public Const XPATH_ERROR_LOCATION As String = "/GovTalkMessage/Body/ErrorResponse/Error/Location"
    
    'Security Constants
    Public Const gstr_VIEWONLY_USER As String = "VIEWONLY"
    ''' <summary>
    ''' Some of these are full folder paths and others bare tokens, so they are different kinds of
    ''' value despite sharing the security heading.
    ''' </summary>
    Public Const gstr_TALMEVIK_DEVELOPER As String = "C:\TALMEVIK Developer"
    Public Const gstr_QTACTEMP As String = "C:\QTACTEMP"
    Public Const gstr_DEVELOPER_ONLY As String = "C:\catclawpigeon"
    Public Const gstr_DEVELOPER_MSG As String = "TALMEVIK DEV MSG"
    Public Const gstr_DEVELOPER_SUBMISSION_MSG As String = "TALMEVIK DEV SUBMISSION MSG"
    Public Const gstr_DEVELOPER_STOP_DEADLOCK As String = "QTACSTOPDEADLOCK"
    Public Const gstr_DEVELOPER_UAC_MSG As String = "C:\UAC MSG"
    Public Const gstr_DEVELOPER_USE_NEW_CALCULATE_METHOD As String = "C:\TALMEVIK1314USECALCULATE2"
    Public Const gstr_NEST_CONT_BY_EE_FOLDER As String = "NESTCONTSBYEMP"
    
    ' Developer constant to skip the database schema validation on login
     Public Const gstr_SKIPDBVERSTIONTEST_MSG As String = "SKIPDBVERSIONTEST"

    '  Auto Arrest Constants
    Public Const glng_YEAR_END_P14P60 As Integer = 1
    Public Const glng_YEAR_END_DUPLICATE_P14P60 As Integer = 2
   Public Const glng_YEAR_END_P60 As Integer = 3
    Public Const glng_YEAR_END_P60_PSEAL As Integer = 4
    '   Maximum value to add with the satments for paymentss
    Public Const gdbl_MAX_FIELD_LENGTH_IN_YEAR As Integer = 1000000000
    ''' <summary>
    ''' Ten times smaller than the yearly limit above. Both fit in Integer, whose maximum is
    ''' 2147483647, despite the gdbl prefix.
    ''' </summary>
    Public Const gdbl_MAX_FIELD_LENGTH As Integer = 100000000
    
    ' VAT Percentage, this is held in the country table but need to be kept here for the bulk importer
    Public Const gdbl_VAT_PERCENTAGE As Double = 17.5
    
    ' Printing constants
    Public Const gstr_DUPLEX_DEFAULT As String = "Default {-1}"
    ''' <summary>
    ''' The number in braces matches the System.Drawing.Printing.Duplex value of the same name:
    ''' Default −1, Simplex 1, Vertical 2, Horizontal 3. A caller can read it from between the
    ''' braces and convert it to that enum.
    ''' </summary>
    Public Const gstr_DUPLEX_SIMPLEX As String = "Simplex {1}"
    Public Const gstr_DUPLEX_VERTICAL As String = "Vertical {2}"
    Public Const gstr_DUPLEX_HORIZONTAL As String = "Horizontal {3}"
    ''' <summary>
    ''' Single-letter band codes A to D follow the bands in their identifiers from the fewest hours
    ''' to the most, and E covers any other case.
    ''' </summary>
    Public Const gstr_HOURS_WORKED_LESS_THAN_1599 As String = "A"
    Public Const gstr_HOURS_WORKED_16_to_23 As String = "B"
    Public Const gstr_HOURS_WORKED_24_to_29 As String = "C"
    Public Const gstr_HOURS_WORKED_30_OR_MORE As String = "D"
    Public Const gstr_HOURS_WORKED_OTHER As String = "E"
    
    ' Auto Enrolment Screening Constants
    Public Const mstr_FIRST_WEEK_POSTPONEMENT As String = "First Week"
    ''' <summary>
    ''' Thirteen weekly texts and then three monthly ones. They are display strings matched by exact
    ''' text, and despite the mstr_ prefix they are Public.
    ''' </summary>
    Public Const mstr_SECOND_WEEK_POSTPONEMENT As String = "Second Week"
    Public Const mstr_THIRD_WEEK_POSTPONEMENT As String = "Third Week"
    Public Const mstr_FOURTH_WEEK_POSTPONEMENT As String = "Fourth Week"
    Public Const mstr_FIFTH_WEEK_POSTPONEMENT As String = "Fifth Week"
    Public Const mstr_SIXTH_WEEK_POSTPONEMENT As String = "Sixth Week"
    Public Const mstr_SEVENTH_WEEK_POSTPONEMENT As String = "Seventh Week"
    Public Const mstr_EIGHTH_WEEK_POSTPONEMENT As String = "Eighth Week"
    Public Const mstr_NINTH_WEEK_POSTPONEMENT As String = "Ninth Week"
    Public Const mstr_TENTH_WEEK_POSTPONEMENT As String = "Tenth Week"
    Public Const mstr_ELEVENTH_WEEK_POSTPONEMENT As String = "Eleventh Week"
    Public Const mstr_TWELFTH_WEEK_POSTPONEMENT As String = "Twelfth Week"
    Public Const mstr_THIRTEENTH_WEEK_POSTPONEMENT As String = "Thirteenth Week"
    Public Const mstr_FIRST_MONTH_POSTPONEMENT As String = "First Month"
    Public Const mstr_SECOND_MONTH_POSTPONEMENT As String = "Second Month"
    Public Const mstr_THIRD_MONTH_POSTPONEMENT As String = "Third Month"
     
    '' Employee Details Screen Constants
    Public Const mstr_1_WEEK_NEW_EMP_EJ As String = "1 Week"
    ''' <summary>
    ''' Twelve weekly texts and three monthly ones. The first of each set is singular (1 Week, 1
    ''' Month) and the rest plural, so they cannot be built by appending one fixed word to a number.
    ''' </summary>
    Public Const mstr_2_WEEK_NEW_EMP_EJ As String = "2 Weeks"
    Public Const mstr_3_WEEK_NEW_EMP_EJ As String = "3 Weeks"
    Public Const mstr_4_WEEK_NEW_EMP_EJ As String = "4 Weeks"
    Public Const mstr_5_WEEK_NEW_EMP_EJ As String = "5 Weeks"
    Public Const mstr_6_WEEK_NEW_EMP_EJ As String = "6 Weeks"
    Public Const mstr_7_WEEK_NEW_EMP_EJ As String = "7 Weeks"
    Public Const mstr_8_WEEK_NEW_EMP_EJ As String = "8 Weeks"
    Public Const mstr_9_WEEK_NEW_EMP_EJ As String = "9 Weeks"
    Public Const mstr_10_WEEK_NEW_EMP_EJ As String = "10 Weeks"
    Public Const mstr_11_WEEK_NEW_EMP_EJ As String = "11 Weeks"
    Public Const mstr_12_WEEK_NEW_EMP_EJ As String = "12 Weeks"
    Public Const mstr_MONTH_1_NEW_EMP_EJ As String = "1 Month"
    Public Const mstr_MONTH_2_NEW_EMP_EJ As String = "2 Months"
    Public Const mstr_MONTH_3_NEW_EMP_EJ As String = "3 Months"
    
    Public Const gstr_REPORTTYPE_EMPLOYEE As String = "Employee Reports"
    Public Const gstr_REPORTTYPE_COMPANY  As String = "Company Reports"
    Public Const gstr_REPORTTYPE_PAYPERIOD  As String = "Pay Period Reports"
    Public Const gstr_REPORTTYPE_RTI  As String = "RTI Reports"
    Public Const gstr_REPORTTYPE_AUTOENROLMENT  As String = "Auto Enrolment Reports"
    Public Const gstr_REPORTTYPE_PRO  As String = "Pro Reports"
    Public Const gstr_REPORTTYPE_PAYSLIPS  As String = "Payslip Reports"
     
    'Notification Constants
    'SMTP Email Constants
    Public Const gstr_SMTP_GMAIL_SERVERADDRESS As String = "smtp.gmail.com"
    ''' <summary>
    ''' The port is held as text and must be converted, for example with CInt, before it is given to
    ''' an SMTP client's numeric Port property. This server uses 587 and the second uses 25, both
    ''' with SSL set True.
    ''' </summary>
    Public Const gstr_SMTP_GMAIL_PORTNO As String = "587"
    Public Const gbln_SMTP_GMAIL_SSL As Boolean = True

    Public Const gstr_SMTP_LIVE_SERVERADDRESS As String = "smtp.live.com"
    Public Const gstr_SMTP_LIVE_PORTNO As String = "25"
    Public Const gbln_SMTP_LIVE_SSL As Boolean = True
      
    'Style Constants
    'Colours
    Public Const gstr_STYLE_MAIN As String = "80298f"
    ''' <summary>
    ''' Style colours are six hex digits in red-green-blue order with no # or &amp;H prefix, the
    ''' reverse byte order of the glng_COLOUR_ integers. ColorTranslator.FromHtml needs a leading #
    ''' added, and Convert.ToInt32(text, 16) gives the RGB number, for example &amp;H80298F.
    ''' </summary>
    Public Const gstr_STYLE_SUB As String = "ee9032"
    Public Const gstr_STYLE_FORM_HEADING_BG As String = "80298f"
    'Buttons
    Public Const gstr_STYLE_BUTTON_EVENTBUTTONS_BG As String = "448eef"
    Public Const gstr_STYLE_BUTTON_EVENTBUTTONS_FORE As String = "ffffff"
    Public Const gstr_STYLE_BUTTON_EVENTBUTTONS_FONT As String = "Segoe UI"
    Public Const glng_STYLE_BUTTON_EVENTBUTTONS_FONTSIZE As Single = 12
    ''' <summary>
    ''' FontStyle.Regular is 0, with no bold, italic, underline or strikeout flag set. Despite the
    ''' FONTWEIGHT names these are FontStyle flag values, so making text bold means Or-ing
    ''' FontStyle.Bold into them.
    ''' </summary>
    Public Const gstr_STYLE_BUTTON_EVENTBUTTONS_FONTWEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    '
    Public Const gstr_STYLE_BUTTON_CLOSEBUTTONS_BG As String = "f39f00"
    Public Const gstr_STYLE_BUTTON_CLOSEBUTTONS_FORE As String = "ffffff"
    Public Const gstr_STYLE_BUTTON_CLOSEBUTTONS_FONT As String = "Segoe UI"
    Public Const glng_STYLE_BUTTON_CLOSEBUTTONS_FONTSIZE As Single = 12
    Public Const gstr_STYLE_BUTTON_CLOSEBUTTONS_FONTWEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    '
    Public Const gstr_STYLE_BUTTON_PROCESSADD_BG As String = "448eef"
    Public Const gstr_STYLE_BUTTON_PROCESSADD_FORE As String = "ffffff"
    Public Const gstr_STYLE_BUTTON_PROCESSADD_FONT As String = "Segoe UI"
    Public Const glng_STYLE_BUTTON_PROCESSADD_FONTSIZE As Single = 12
    Public Const gstr_STYLE_BUTTON_PROCESSADD_FONTWEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    '
    Public Const gstr_STYLE_BUTTON_PROCESSEDIT_BG As String = ""
    ''' <summary>
    ''' The edit and delete buttons use the event buttons' background colour, 448eef, as their text
    ''' colour.
    ''' </summary>
    Public Const gstr_STYLE_BUTTON_PROCESSEDIT_FORE As String = "448eef"
    Public Const gstr_STYLE_BUTTON_PROCESSEDIT_FONT As String = "Segoe UI"
    Public Const glng_STYLE_BUTTON_PROCESSEDIT_FONTSIZE As Single = 12
    Public Const gstr_STYLE_BUTTON_PROCESSEDIT_FONTWEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    '
    Public Const gstr_STYLE_BUTTON_PROCESSDELETE_BG As String = ""
    Public Const gstr_STYLE_BUTTON_PROCESSDELETE_FORE As String = "448eef"
    Public Const gstr_STYLE_BUTTON_PROCESSDELETE_FONT As String = "Segoe UI"
    Public Const glng_STYLE_BUTTON_PROCESSDELETE_FONTSIZE As Single = 12
    Public Const gstr_STYLE_BUTTON_PROCESSDELETE_FONTWEIGHT As System.Drawing.FontStyle = FontStyle.Regular
   
    'Label smaller text
    Public Const gstr_STYLE_FONT_H1_FONT As String = "Segoe UI"
    ''' <summary>
    ''' H1 text is white (ffffff), so it relies on a dark background behind it. 21.75 is held
    ''' exactly as a Single because it is a sum of powers of two.
    ''' </summary>
    Public Const glng_STYLE_FONT_H1_SIZE As Single = 21.75
    Public Const gstr_STYLE_FONT_H1_WEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    Public Const gstr_STYLE_FONT_H1_COLOUR As String = "ffffff"
   
    'Label smaller text
    Public Const gstr_STYLE_FONT_H2_FONT As String = "Segoe UI"
    Public Const glng_STYLE_FONT_H2_SIZE As Single = 13
    Public Const gstr_STYLE_FONT_H2_WEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    ''' <summary>
    ''' H2, HMEGA and body text all share the colour 2c2c2c and differ only in size: 13, 17 and
    ''' 10.5.
    ''' </summary>
    Public Const gstr_STYLE_FONT_H2_COLOUR As String = "2c2c2c"
     
    'Label data
    Public Const gstr_STYLE_FONT_HMEGA_FONT As String = "Segoe UI"
    Public Const glng_STYLE_FONT_HMEGA_SIZE As Single = 17
    Public Const gstr_STYLE_FONT_HMEGA_WEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    Public Const gstr_STYLE_FONT_HMEGA_COLOUR As String = "2c2c2c"
    
    'Label data
    Public Const gstr_STYLE_FONT_BODY_FONT As String = "Segoe UI"
    Public Const glng_STYLE_FONT_BODY_SIZE As Single = 10.5
    Public Const gstr_STYLE_FONT_BODY_WEIGHT As System.Drawing.FontStyle = FontStyle.Regular
    Public Const gstr_STYLE_FONT_BODY_COLOUR As String = "2c2c2c"
     
    ''' <summary>
    ''' These are fields, not Const, because ColorTranslator.ToOle has to run. Their initialisers
    ''' run once, before the module's shared fields are first used. For a system colour, ToOle
    ''' returns the OLE system-colour form with the top bit set, not the current RGB, so these
    ''' follow the Windows theme. Being Public fields, any code may also reassign them.
    ''' </summary>
    Public glng_COLOUR_EDIT_FOREGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.WindowText)
    Public glng_COLOUR_EDIT_BACKGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.Window)
    Public glng_COLOUR_DISPLAY_FOREGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.WindowText)
    Public glng_COLOUR_ENABLED_FOREGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.WindowText)
    Public glng_COLOUR_ENABLED_BACKGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.Window)
    ''' <summary>
    ''' The enabled pair uses the window colours and the disabled pair the control colours. The
    ''' display, edit and highlighted foregrounds all reuse WindowText.
    ''' </summary>
    Public glng_COLOUR_DISABLED_FOREGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
    Public glng_COLOUR_DISABLED_BACKGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.Control)
    Public glng_COLOUR_HIGHLIGHTED_FOREGROUND As Integer = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.WindowText)
End Module

' Text constants that callers reach as StringConstants.X.
Friend Class StringConstants
    ' The tax district a new bureau company template starts on: none is named, so the template starts with none chosen.
    Public Const BureauTaxDistrictDefault As String = ""
End Class
