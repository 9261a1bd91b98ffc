' Carries one company's settings between the code that loads or edits them and the code that reads
' them, as a single object whose read-write properties each wrap one private field. No member
' calls another, so values can be set and read in any order, and no property derives, checks or
' resets any other. The class is a reference type with no copy method and no events, so every
' variable holding the same instance sees each change at once and nothing is notified of it. The
' ADODB import supplies the Stream type of the logo, and the two nested enums name numbers, but no
' property is typed as either enum, so every such value passes through a plain Long.
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' A plain holder for one company's settings. Every property is a bare get and set with no
''' validation, conversion or side effect, so whatever a caller assigns is stored exactly as given.
''' Any rule that applies to these settings lives in the layers that fill and read the object. A new
''' instance starts with the type defaults: 0 for Long and Double, False for Boolean, Nothing for
''' String and for the logo stream, and Date.MinValue for every Date. A caller that needs to tell
''' "never set" from a real value has to test against those defaults.
''' </summary>
Public Class clsCompany
	
	' Used to identify this class in Error Handling Stack
	Private Const mstr_MODULE_NAME As String = "clsCompany"

	' Values of the properties below as frmCompany stores them.
	Public Enum EnumYesNoSchemeType
		''' <summary>
		''' Each member takes its number from the matching member of qgSchemeTypeEnum, which comes
		''' through the imports, so these numbers follow that enum and are not fixed in this file.
		''' The enum has no explicit underlying type, so it is Integer-based. Under VB's default
		''' overflow checking, converting a Long back to it with CType throws OverflowException when
		''' the Long is outside the Integer range. A Long that is inside the range but matches no
		''' member gives an unnamed value instead.
		''' </summary>
		Normal = qgSchemeTypeEnum.qgSchemeTypeNormal
		Employee_Benefit_Trust = qgSchemeTypeEnum.qgSchemeTypeEmployee
		Pension_Scheme = qgSchemeTypeEnum.qgSchemeTypePensionOnly
	End Enum

	''' <summary>
	''' The explicit values 1 and 2 mean that 0, the default of a Long field, names no member. A new
	''' object therefore reports 0 for the matching Long property, and a Select Case that tests only
	''' INCLUDE_IN_GROSS and DEDUCT_FROM_NET takes neither branch until a value is set. For example,
	''' CType(0L, enmNetToGrossPensionOperationTypes).ToString() returns "0" rather than a member
	''' name.
	''' </summary>
	Public Enum enmNetToGrossPensionOperationTypes
		INCLUDE_IN_GROSS = 1
		''' <summary>
		''' DEDUCT_FROM_NET is the highest value, at 2. A stored 3 or -1 passes through a Long
		''' setter unchanged and converts to this enum with CType without error. Only a Case Else
		''' branch, or Enum.IsDefined applied to the converted enum value, tells such a number apart
		''' from the two members.
		''' </summary>
		DEDUCT_FROM_NET = 2
	End Enum
	''' <summary>
	''' Long in VB.NET is the 64-bit Int64, so these keys and counters can hold values above
	''' 2,147,483,647. Code that narrows one to Integer with CInt throws OverflowException past that
	''' point. For example, 3,000,000,000 fits here but not in an Integer.
	''' </summary>
	Private mlngPKCompany As Long
	''' <summary>
	''' This key and FKBankAccountHMRC further down are independent. Assigning either one leaves the
	''' other as it was, so a company can hold two different bank keys, the same key twice, or 0 in
	''' both.
	''' </summary>
	Private mlngFKBankAccount As Long 'the FK to the bank account details: not really an FK but a normal long as only created when setting values  
	''' <summary>
	''' A lookup key stored apart from PayFreqMigrated, which is a String, and apart from the
	''' per-frequency postponement counts. Nothing here picks one of those counts from this key or
	''' keeps the two pay frequency values in step.
	''' </summary>
	Private mlngFKLUPayFrequency As Long
	Private mlngFKLUBACSFileFormat As Long
	''' <summary>
	''' FKContact and FKContactBureau are separate keys that both start at 0. Setting one neither
	''' copies into nor clears the other.
	''' </summary>
	Private mlngFKContact As Long
	Private mlngFKPayslipReport As Long
	Private mstrGLCode As String
	''' <summary>
	''' The five lengths and the five positions below are plain numbers with no link to GLCode, to
	''' CompanyGLCode or to each other. Nothing checks that a position plus its length stays inside
	''' the code, or that two segments do not overlap. An unset pair holds 0 and 0.
	''' </summary>
	Private mlngGLCodeCompanyLength As Long
	Private mlngGLCodeDivisionLength As Long
	Private mlngGLCodeDepartmentLength As Long
	Private mlngGLCodeLocationLength As Long
	Private mlngGLCodeEventLength As Long
	''' <summary>
	''' A position is a bare number with no stated base. A reader using VB's Mid, whose start is
	''' 1-based, gets ArgumentException for an unset position of 0, while String.Substring is
	''' 0-based and takes 0 as the first character. For example, with GLCode "ABC123", position 4
	''' and length 3, Mid returns "123", but Substring(4, 3) throws ArgumentOutOfRangeException
	''' because only two characters remain from index 4.
	''' </summary>
	Private mlngGLCodeCompanyPosition As Long
	Private mlngGLCodeDivisionPosition As Long
	Private mlngGLCodeDepartmentPosition As Long
	Private mlngGLCodeLocationPosition As Long
	Private mlngGLCodeEventPosition As Long
	Private mstrVPCompanyRef As String
	''' <summary>
	''' CompanyName is Nothing until assigned. VB's = operator treats Nothing as an empty string, so
	''' CompanyName = "" is True on a new object, but CompanyName.Length or CompanyName.Trim()
	''' throws NullReferenceException on that same object.
	''' </summary>
	Private mstrCompanyName As String
	''' <summary>
	''' The four address lines and Postcode are separate strings, and no joined form is kept.
	''' Joining them with &amp; leaves no gap where a line is Nothing, while String.Join keeps the
	''' separator for it. For example, String.Join(", ", {"A", Nothing, "B"}) gives "A, , B".
	''' </summary>
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	''' <summary>
	''' Stored exactly as typed, with no case folding or spacing rule. Under VB's default Option
	''' Compare Binary, two postcodes that differ only in case or spacing compare unequal with =.
	''' </summary>
	Private mstrPostcode As String
	Private mstrCountry As String
	Private mstrPhoneNumber As String
	''' <summary>
	''' Kept as text, so leading zeros, slashes and letters survive as typed, and no format or
	''' length is checked. AccountOfficeRef and AccountOffice further down are separate strings and
	''' are not filled from this one.
	''' </summary>
	Private mstrTaxRef As String
	Private mstrAutoPayRef As String
	''' <summary>
	''' An account number kept as a String, so a value such as "00123456" keeps its leading zeros,
	''' which a numeric field would drop. The three AutoPay strings are set one by one, and none
	''' fills another.
	''' </summary>
	Private mstrAutoPayAcNo As String
	Private mstrAutoPayCustomerNumber As String
	''' <summary>
	''' These three flags and the three ViewBy values below are stored independently. Turning a flag
	''' off does not reset its ViewBy value, and a ViewBy value can be non-zero while its flag is
	''' False.
	''' </summary>
	Private mblnDepartment As Boolean
	Private mblnDivision As Boolean
	Private mblnLocation As Boolean
	Private mlngViewByDepartment As Long
	Private mlngViewByDivision As Long
	Private mlngViewByLocation As Long
	''' <summary>
	''' NICMethod and CalculationType are bare Long codes with no enum declared for them in this
	''' class. Any Long is accepted, and a new object holds 0 in both, whether or not 0 is a
	''' meaningful code.
	''' </summary>
	Private mlngNICMethod As Long
	Private mlngCalculationType As Long
	Private mblnSERelief As Boolean
	Private mblnForenamesOnPayslip As Boolean
	''' <summary>
	''' DisplayForenames is a separate flag from ForenamesOnPayslip above. Setting either leaves the
	''' other as it was, so all four pairings of True and False can be stored.
	''' </summary>
	Private mblnDisplayForenames As Boolean
	Private mblnShowPayMethod As Boolean
	Private mblnPrintZeroNetPay As Boolean
	Private mstrEOYPermit As String
	''' <summary>
	''' Held as a Double, so a step such as 0.01 is kept as the nearest binary fraction rather than
	''' exactly. Arithmetic that uses it can differ from decimal working in the last digits. A value
	''' of 0 is stored like any other, and dividing a Double by 0 with / gives Infinity or NaN
	''' rather than throwing. Only the integer operator \ throws DivideByZeroException.
	''' </summary>
	Private mdblRounding As Double
	''' <summary>
	''' A stored length only. Nothing here checks that staff numbers fit it, and the default 0 is
	''' stored like any other value.
	''' </summary>
	Private mlngStaffNoLength As Long
	Private mblnPayPeriodsAccepted As Boolean
	''' <summary>
	''' Closed and Locked are two separate Booleans, so all four combinations can be stored,
	''' including Closed True with Locked False.
	''' </summary>
	Private mblnClosed As Boolean
	''' <summary>
	''' Setting Locked does not stamp LockedDate or LockedBy, and setting Closed does not touch any
	''' of the three. Callers must fill and clear those fields themselves. After an unlock,
	''' LockedDate and LockedBy keep whatever was last assigned.
	''' </summary>
	Private mblnLocked As Boolean
	''' <summary>
	''' Nothing in this class clears this flag when MigrationToNextTaxYear or any other value
	''' changes. It keeps the last value assigned for as long as the object lives.
	''' </summary>
	Private mblnTaxCodesUplifted As Boolean
	Private mblnPrintSecurityPayslipBoxes As Boolean
	''' <summary>
	''' SortByStaffNumber, SortByStaffName and SortByCurrentTaxPeriod are three independent flags.
	''' Nothing here keeps them mutually exclusive, so any mix can be stored, from all False to all
	''' True, and the reader decides which one wins.
	''' </summary>
	Private mblnSortByStaffNumber As Boolean
	Private mblnSortByStaffName As Boolean
	Private mblnSortByCurrentTaxPeriod As Boolean
	Private mblnIncludeLeavers As Boolean
	Private mblnAlwaysExpandDisplayTree As Boolean
	''' <summary>
	''' A Long rather than a Boolean, so any whole number is accepted. If a caller reads it as a
	''' flag, CBool treats every non-zero value as True, so 2 and -1 read the same as 1, and only 0
	''' reads as False.
	''' </summary>
	Private mlngMigrationToNextTaxYear As Long
	Private mblnSinglePayslipPerPage As Boolean
	Private mblnShowBACSHeader As Boolean
	''' <summary>
	''' SchemeType and ECONSchemeType are two separate Longs. Assigning one does not copy into or
	''' check the other.
	''' </summary>
	Private mlngSchemeType As Long
	''' <summary>
	''' ECON and ECONSuffix are kept as two strings with no combined value stored, so changing
	''' either one leaves nothing here out of date. A caller that joins them with &amp; gets only
	''' the other part where one is still Nothing.
	''' </summary>
	Private mstrECON As String
	Private mstrECONSuffix As String 'This is used to store the company number that has been allocated to the client
	Private mlngECONSchemeType As Long 'This is used to store the Company Scheme Type Indicator
	''' <summary>
	''' Date keeps the time of day as well as the day. A value stamped with Now does not equal the
	''' same day's Today, so comparing days alone needs .Date on both sides.
	''' </summary>
	Private mdtmLockedDate As Date
	Private mstrLockedBy As String
	''' <summary>
	''' Neither date moves on its own when another property changes. Each changes only when
	''' assigned, and stays Date.MinValue on an object that was never loaded or stamped.
	''' </summary>
	Private mdtmCreationDate As Date
	Private mdtmModificationDate As Date
	''' <summary>
	''' A path with no check that the folder exists. IO.Path.Combine(BACSDefaultPath, fileName)
	''' throws ArgumentNullException while this is still Nothing, whereas &amp; joining gives just
	''' the file name.
	''' </summary>
	Private mstrBACSDefaultPath As String
	Private mblnShowHolidayPay As Boolean
	Private mblnShowEmployersPension As Boolean
	Private mblnPrintSalutation As Boolean
	Private mblnSuppressTitles As Boolean
	Private mblnShowAddressOnPayrollLabels As Boolean
	Private mblnPayifNoHours As Boolean
	''' <summary>
	''' A Double with no range or sign check. A negative value, zero or a very large value is stored
	''' unchanged, and a new object reads 0.0.
	''' </summary>
	Private mdblHolidayGPPer As Double
	''' <summary>
	''' Starts at 0.0, so by value alone a reader cannot tell a limit deliberately set to zero from
	''' one never loaded.
	''' </summary>
	Private mdblGrossPayLimit As Double
	Private mlngTreeViewDisplayOrder As Long
	Private mblnShowHolidayCredits As Boolean
	''' <summary>
	''' RemittersNarrative and BeneficiaryNarrative are separate strings. Neither is trimmed or cut
	''' to a length here, so a long narrative is stored and returned whole.
	''' </summary>
	Private mstrRemittersNarrative As String
	Private mstrBeneficiaryNarrative As String
	Private mblnPageThrowSections As Boolean
	Private mblnSupressSupercededP11 As Boolean
	Private mblnParallelRun As Boolean
	Private mblnBacsReportIncOpenedEmp As Boolean
	Private mdtmGoLiveDate As Date
	Private mlngFKTaxDistrict As Long 'used to hold the temporary value creating a company
	Private mstrCompanyGLCode As String
	Private mblnDisableHolCreditWarning As Boolean
	Private mblnCalcAuditNINetRebate As Boolean
	Private mblnSuppressTitleShading As Boolean
	Private mblnHolCreditsIncStatPayments As Boolean
	''' <summary>
	''' SenderId, AuthenicationValue and P14UniqueID are plain strings held as given. The class does
	''' not override ToString, so printing the object shows only its type name, not these values.
	''' </summary>
	Private mstrSenderId As String
	Private mstrAuthenicationValue As String
	Private mstrP14UniqueID As String
	Private mblnEOYAccepted As Boolean
	''' <summary>
	''' ClientNumber is text and CompanyIndex below is a Long. Nothing ties either one to the other
	''' or to PKCompany.
	''' </summary>
	Private mstrClientNumber As String
	Private mlngCompanyIndex As Long
	''' <summary>
	''' A count with no lower bound. A reader dividing a Long total by it with \ throws
	''' DivideByZeroException while it is 0, while / on Doubles returns Infinity or NaN instead.
	''' </summary>
	Private mlngAverageHoursPeriod As Long
	''' <summary>
	''' Stored as a Long with no range check. A caller that passes it to a System.Drawing.Font
	''' constructor converts it to Single, and a size of 0 or below makes that constructor throw
	''' ArgumentException.
	''' </summary>
	Private mlngFontSize As Long
	Private mblnShowEeCostIRRem As Boolean
	Private mblnEmployeePayAdvice As Boolean
	Private mlngFKSection As Long
	''' <summary>
	''' EmailAddress and EmailSenderAddress further down are separate strings. Filling one does not
	''' fill the other, so either can be Nothing while the other is set.
	''' </summary>
	Private mstrEmailAddress As String
	Private mstrAccountOfficeRef As String
	Private mstrAccountOffice As String
	''' <summary>
	''' EmailPassword and EmailLoginPassword further down are independent strings. Assigning one
	''' leaves the other unchanged, so the two can hold different values or one can stay Nothing.
	''' </summary>
	Private mstrEmailPassword As String
	''' <summary>
	''' Date is a value type, so an unset cessation date is Date.MinValue rather than Nothing. In
	''' VB, comparing with "= Nothing" tests for exactly that default, so a date really assigned as
	''' Date.MinValue cannot be told apart from one never set. The same holds for every Date field
	''' in this class.
	''' </summary>
	Private mdtmCessationDate As Date
	Private mblnFBI2Registered As Boolean
	''' <summary>
	''' The CHAPS flag and CHAPSPaymentNarrative are set separately. The narrative keeps its text
	''' when the flag is turned off, and a True flag can sit beside a Nothing narrative.
	''' </summary>
	Private mblnCHAPSAdviceIndicator As Boolean
	Private mstrCHAPSPaymentNarrative As String
	''' <summary>
	''' The whole return, the P35 part and the P14 part each keep their own correlation ID, status
	''' and error string. Setting one part leaves the other parts and EOYStatus as they were, so a
	''' caller recording a response must assign every field it means to change. EOYAccepted is
	''' likewise not derived from any status string.
	''' </summary>
	Private mstrEOYCorreleationID As String
	Private mstrEOYStatus As String
	Private mstrEOYP35PartCorreleationID As String
	Private mstrEOYP35PartStatus As String
	Private mstrEOYP14PartCorreleationID As String
	Private mstrEOYP14PartStatus As String
	Private mstrEOYError As String
	Private mstrEOYP35PartError As String
	Private mstrEOYP14PartError As String
	Private mblnYTDIRRem As Boolean
	''' <summary>
	''' Five separate labels, each Nothing until assigned. An unused label stays Nothing rather than
	''' becoming an empty string.
	''' </summary>
	Private mstrUserDefinedLabel1 As String
	Private mstrUserDefinedLabel2 As String
	Private mstrUserDefinedLabel3 As String
	Private mstrUserDefinedLabel4 As String
	Private mstrUserDefinedLabel5 As String
	''' <summary>
	''' A key held like the other FK values: 0 until assigned, with no check here that a matching
	''' record exists.
	''' </summary>
	Private mlngFKCompanyExtension As Long
	Private mblnWindowedOHPZ1 As Boolean
	''' <summary>
	''' A path string kept apart from the Logo stream. Assigning either one leaves the other as it
	''' was.
	''' </summary>
	Private mstrLogoLocation As String
	Private mimgLogo As ADODB.Stream 'binary image data - used instead of storing the logo location on disk (file name)
	''' <summary>
	''' CoRegNo and CompaniesHouseNumber further down are separate strings. Setting one leaves the
	''' other as it was, so they can differ.
	''' </summary>
	Private mstrCoRegNo As String
	''' <summary>
	''' VATNo and the VATApplicable flag further down are independent. A VAT number can sit beside a
	''' False flag, and a True flag beside a number that is Nothing.
	''' </summary>
	Private mstrVATNo As String
	''' <summary>
	''' AccountNo, AccountingReference and InvCellAccountNo are three unrelated strings. Assigning
	''' any one changes neither of the others.
	''' </summary>
	Private mstrAccountNo As String
	Private mblnPrePrintedStationary As Boolean
	Private mblnNonDisclosure As Boolean
	''' <summary>
	''' Reading this value does not advance it, and assigning InvoiceNumberSeed does not change it.
	''' Moving on to the next number is left to whoever uses it.
	''' </summary>
	Private mlngNextInvoiceNo As Long
	''' <summary>
	''' Free text with no link to InvoiceDueDays. Changing the due days does not rewrite these
	''' terms, and changing the terms does not change the number.
	''' </summary>
	Private mstrPaymentTerms As String
	Private mstrInvoiceSchedule As String
	Private mstrInvoiceTemplate As String
	Private mlngInvoiceLines As Long
	''' <summary>
	''' Each InvCell value is a free-text string that is Nothing until set, and no format is checked
	''' here. InvoiceDetailStartRow and InvoiceLines are likewise not checked against
	''' InvoiceTemplate.
	''' </summary>
	Private mstrInvCellEmployeeNo As String
	Private mstrInvCellEmployeeName As String
	Private mstrInvCellPosition As String
	Private mstrInvCellDescription As String
	Private mstrInvCellRate As String
	Private mstrInvCellHours As String
	Private mstrInvCellValue As String
	Private mstrInvCellReference As String
	Private mstrInvCellCoRegNo As String
	Private mstrInvCellVATNo As String
	Private mstrInvCellInvoiceNo As String
	Private mstrInvCellInvoiceDate As String
	Private mstrInvCellPONumber As String
	Private mstrInvCellAccountNo As String
	Private mstrInvCellPaymentTerms As String
	Private mstrInvCellLogo As String
	Private mstrInvCellTotalNet As String
	Private mstrInvCellTotalVAT As String
	Private mstrInvCellInvoiceTotal As String
	Private mlngInvoiceDetailStartRow As Long
	Private mstrInvCellInvoiceHeading As String
	''' <summary>
	''' A folder path kept as text. Like BACSDefaultPath and AutoReportsFolder, it is not checked
	''' for existence or for a trailing separator. For example, "out" &amp; "file.txt" gives
	''' "outfile.txt", while Path.Combine("out", "file.txt") inserts the separator.
	''' </summary>
	Private mstrInvoiceFolder As String
	Private mstrInvCellCustomerAddress As String
	''' <summary>
	''' SuppressTreeView and AlwaysExpandDisplayTree are independent flags, so both can be True at
	''' once. The reader decides which one wins.
	''' </summary>
	Private mblnSuppressTreeView As Boolean
	Private mstrSubmissionSerialNo As String
	''' <summary>
	''' Held as a Long, so leading zeros are not kept. A number entered as "012345" is stored as
	''' 12345, and it needs ToString("D6") to show six digits again. APACSBACSNumber further down is
	''' a String and keeps whatever characters it is given.
	''' </summary>
	Private mlngCompanyBacsNo As Long
	Private mblnShowERNI As Boolean
	Private mblnAllowHolAccRelease As Boolean
	''' <summary>
	''' TemplateRef and InvoiceTemplate are separate strings. Setting one leaves the other as it
	''' was.
	''' </summary>
	Private mstrTemplateRef As String
	Private mlngGALRALIACompanyDatabaseID As Long
	''' <summary>
	''' Whole numbers only. A Double converted with CLng, or assigned implicitly with Option Strict
	''' Off, is rounded half to even, so 2.5 becomes 2 and 3.5 becomes 4.
	''' </summary>
	Private mlngBasicPayAdjustment As Long
	Private mblnThreePartP45Stat As Boolean
	''' <summary>
	''' A Long code kept separately from FKLUBACSFileFormat. Setting one does not change the other.
	''' </summary>
	Private mlngBacsPaymentType As Long
	Private mblnExcludeOnHold As Boolean
	Private mblnShowErsNIEarnOnCalcAudit As Boolean
	Private mblnPrintBoxesOnMasterMailer As Boolean
	Private mblnBankOfAmericaFormat As Boolean
	Private mstrCMECReference As String
	''' <summary>
	''' DEOFormat stands alone. No other format flag is cleared when it is set, so more than one
	''' format flag can be True at the same time.
	''' </summary>
	Private mblnDEOFormat As Boolean
	Private mblnEncryptemail As Boolean
	Private mblnSuppressAddressOPHZ As Boolean
	Private mstrAPACSBACSNumber As String
	Private mstrAutoReportsFolder As String
	''' <summary>
	''' EmailPayslipToEmp, EmployeePayAdvice and Encryptemail are three separate Booleans. Turning
	''' one on does not turn on or require another.
	''' </summary>
	Private mblnEmailPayslipToEmp As Boolean
	''' <summary>
	''' A String, unlike the Long FKLUPayFrequency key, so comparing the two needs an explicit
	''' conversion. CLng on a Nothing string gives 0, while CLng on non-numeric text throws
	''' InvalidCastException.
	''' </summary>
	Private mstrPayFreqMigrated As String
	Private mblnSalaried As Boolean
	Private mlngTargetPK As Long
	''' <summary>
	''' RTIEnabled, RTIOnboarded and FinalSubmissionSubmitted are set one by one. None of them
	''' switches another on or off.
	''' </summary>
	Private mblnRTIEnabled As Boolean
	Private mblnBACSTELIP As Boolean
	''' <summary>
	''' A key set independently of RTIEnabled and RTIOnboarded. It stays at whatever was last
	''' assigned when those flags change.
	''' </summary>
	Private mlngFKRTILog As Long
	Private mblnRTIOnboarded As Boolean
	Private mblnFinalSubmissionSubmitted As Boolean
	Private mblnIrregularPayment As Boolean
	Private mstrNormalHoursWorked As String
	Private mblnHolidayHours As Boolean
	''' <summary>
	''' HolsAllowance is a Double amount, and HolidayHours above is a Boolean. Neither is derived
	''' from the other, and each defaults to its own zero value.
	''' </summary>
	Private mdblHolsAllowance As Double
	Private mlngFKLUPaymentMethod As Long
	''' <summary>
	''' PayRate and StdHours are independent Doubles, and nothing here multiplies or rounds them.
	''' Math.Round defaults to rounding half to even, so Math.Round(2.125, 2) gives 2.12. It gives
	''' 2.13 only when MidpointRounding.AwayFromZero is passed.
	''' </summary>
	Private mdblPayRate As Double
	Private mdblStdHours As Double
	''' <summary>
	''' FKLUPensionSchemeType, FKPensionFund and FKAEPensionSchemeType further down are three
	''' separate keys. None of them is filled from, or checked against, another.
	''' </summary>
	Private mlngFKLUPensionSchemeType As Long
	Private mlngFKLUNICode As Long
	Private mlngFKPensionFund As Long
	Private mstrFaxNumber As String
	Private mstrWebsite As String
	''' <summary>
	''' HMRCPaymentQuarterly is a Boolean, and HMRCPayment further down is a separate Long. Setting
	''' one does not change the other.
	''' </summary>
	Private mblnHMRCPaymentQuarterly As Boolean
	Private mstrWorkTimes As String
	Private mstrQuarterlyRptText As String
	''' <summary>
	''' QuartRptModified is a String, not a Date or a Boolean, so it has no date ordering and is not
	''' updated when QuarterlyRptText changes.
	''' </summary>
	Private mstrQuartRptModified As String
	Private mstrSignature As String
	Private mblnPayDirect As Boolean
	''' <summary>
	''' A Double amount. Adding 0.1 ten times as Doubles gives 0.9999999999999999, not 1, so a total
	''' built by repeated addition and compared with = can miss by the last digit unless it is
	''' rounded first.
	''' </summary>
	Private mdblTotalDue As Double
	Private mdblEOYTotalSSPRecovery As Double
	Private mstrFooter As String
	Private mlngFKContactBureau As Long
	Private mblnTotalLinesOnUmbrella As Boolean
	''' <summary>
	''' DutyStart and DBPasingEnd are two independent dates. Nothing checks that the end falls after
	''' the start, and either one may remain Date.MinValue.
	''' </summary>
	Private mdtmDutyStart As Date
	Private mdtmDBPasingEnd As Date
	''' <summary>
	''' The postponement values come in three sets of four, one per pay frequency: this plain set,
	''' the NewEmp set and the EJ set. Each is an independent Long that defaults to 0. No set falls
	''' back to another, and no range is checked, so a negative value is stored as given.
	''' </summary>
	Private mlngWeeklyPostponement As Long
	Private mlngTwoWeeklyPostponement As Long
	Private mlngFourWeeklyPostponement As Long
	Private mlngMonthlyPostponement As Long
	''' <summary>
	''' EASNumberOfParts and EASUniquePartID are set separately. The count does not size or check
	''' the ID, and a count of 0 is stored like any other.
	''' </summary>
	Private mlngEASNumberOfParts As Long
	Private mstrEASUniquePartID As String
	''' <summary>
	''' EPSInactivityDate and LastDateOfReportedInactivity further down are separate dates.
	''' Assigning one does not move the other.
	''' </summary>
	Private mdtmEPSInactivityDate As Date
	''' <summary>
	''' A Long with no range check, so a month number outside 1 to 12, including the default 0, is
	''' stored as given.
	''' </summary>
	Private mlngAnnualTaxMonth As Long
	Private mlngHMRCPayment As Long
	Private mblnSplitPAYEScheme As Boolean
	Private mblnOnePageCalcAuditReport As Boolean
	''' <summary>
	''' ForiegnTaxDeduction and the key below it are set separately. A True flag can sit beside a
	''' key of 0, and clearing the flag leaves the key in place.
	''' </summary>
	Private mblnForiegnTaxDeduction As Boolean
	Private mlngFKAdditionDeductionForiegnTax As Long
	Private mblnAllowTalmevikToAssessWorkers As Boolean
	Private mlngFKAEPensionSchemeType As Long
	''' <summary>
	''' Setting this does not compute or update NextThreeYearAnniversary, or the other way round.
	''' Each holds only what was assigned and is Date.MinValue until then.
	''' </summary>
	Private mdtmThreeYearAnniversary As Date
	''' <summary>
	''' A stored flag only. Nothing here sets it when a staging date or any postponement value
	''' changes.
	''' </summary>
	Private mblnStagingAssesmentRun As Boolean
	Private mlngEmploymentAllowance As Long
	''' <summary>
	''' COTAXUTR and SAUTR are separate strings kept as typed. No digit count or format is checked.
	''' </summary>
	Private mstrCOTAXUTR As String
	Private mstrSAUTR As String
	''' <summary>
	''' FKBankAccountHMRC, UseBankForHMRCREpayments and BankAccountDetailsSentToHMRC are set
	''' separately. Setting the flag to False does not clear the key, a True flag can sit beside a
	''' key of 0, and changing the key does not reset BankAccountDetailsSentToHMRC.
	''' </summary>
	Private mlngFKBankAccountHMRC As Long
	Private mblnUseBankForHMRCREpayments As Boolean
	Private mblnBankAccountDetailsSentToHMRC As Boolean
	Private mdtmEmpAllowSubmissionDate As Date
	Private mblnMicroEmployerTempRelaxation As Boolean
	''' <summary>
	''' PostponeAssessonStaging, PostponeNewEmployees and EnableEJPostponement are three independent
	''' flags. None of them turns another on or changes any postponement count.
	''' </summary>
	Private mblnPostponeAssessonStaging As Boolean
	Private mblnPostponeNewEmployees As Boolean
	Private mblnEnableEJPostponement As Boolean
	''' <summary>
	''' This flag and enmPayPeriodPRPType further down are stored separately. Setting one does not
	''' fill or check the other.
	''' </summary>
	Private mblnPRPalignedToTaxperiod As Boolean
	Private mblnProRataAgreement As Boolean
	''' <summary>
	''' Held whether or not ProRataAgreement is True. Turning the agreement off does not reset this
	''' date to Date.MinValue.
	''' </summary>
	Private mdtmDelayAssessmentDate As Date
	Private mlngWeeklyPostponementNewEmp As Long
	Private mlngTwoWeeklyPostponementNewEmp As Long
	Private mlngFourWeeklyPostponementNewEmp As Long
	Private mlngMonthlyPostponementNewEmp As Long
	''' <summary>
	''' Held as Long rather than Boolean, so any whole number is stored here, not just 0 and 1.
	''' Nothing ties it to PostponeNewEmployees or to the four NewEmp counts above.
	''' </summary>
	Private mlngPostponeAllNewEmps As Long
	Private mlngWeeklyPostponementEJ As Long
	Private mlngTwoWeeklyPostponementEJ As Long
	Private mlngFourWeeklyPostponementEJ As Long
	Private mlngMonthlyPostponementEJ As Long
	''' <summary>
	''' Held as Long like PostponeAllNewEmps and with no range check. Nothing ties it to
	''' EnableEJPostponement or to the four EJ counts above.
	''' </summary>
	Private mlngPostponeAllEJs As Long
	Private mblnDefineOwnPostponementOnStaging As Boolean
	''' <summary>
	''' Both whole-month flags are independent of the per-frequency counts. Setting one does not
	''' change or zero any count.
	''' </summary>
	Private mblnWholeMonthPostponementOnNewEmp As Boolean
	Private mblnWholeMonthPostponementOnEJ As Boolean
	''' <summary>
	''' EffectiveDateOption is a bare Long with any value accepted. A new object holds 0.
	''' </summary>
	Private mlngEffectiveDateOption As Long
	Private mlngEmailDeliveryMethodEnum As Long
	''' <summary>
	''' EmailSmtpServer, the login name and password, and the sender name and address are all set
	''' one by one. None is checked against another or against EmailDeliveryMethodEnum.
	''' </summary>
	Private mstrEmailSmtpServer As String
	''' <summary>
	''' Starts at 0 and is not range-checked. A value outside 0 to 65535, the TCP port range, is
	''' stored unchanged and reaches the connecting code as given.
	''' </summary>
	Private mlngEmailSmtpPortNo As Long
	Private mstrEmailLoginName As String
	Private mstrEmailLoginPassword As String
	Private mstrEmailSenderName As String
	''' <summary>
	''' This is a Double amount, while EmploymentAllowance above is a Long. Setting either one
	''' leaves the other, and EABroughtForwardPeriod, unchanged.
	''' </summary>
	Private mdblBFEmpAllowance As Double
	Private mlngEASetAndEPSSubmittedPeriod As Long
	Private mblnEmailSmtpSSL As Boolean
	Private mstrEmailSenderAddress As String
	Private mdtmLastDateOfReportedInactivity As Date
	''' <summary>
	''' This subject and message pair is independent of CompanyEmailSubject and CompanyEmailMessage.
	''' Setting one pair does not fill or clear the other.
	''' </summary>
	Private mstrEmailSubject As String
	Private mstrEmailMessage As String
	''' <summary>
	''' The enm fields hold enumeration values as plain Long. Any Long is accepted, and a new object
	''' holds 0 whether or not 0 is a defined member.
	''' </summary>
	Private mlngenmPortalStatus As Long
	Private mlngWPKCompany As Long
	''' <summary>
	''' enmPortalRowStatus and enmPortalStatus are separate Longs. Setting one does not update the
	''' other, and both start at 0.
	''' </summary>
	Private mlngenmPortalRowStatus As Long
	Private mlngEABroughtForwardPeriod As Long
	''' <summary>
	''' The six AE progress flags from here on are independent Booleans. Nothing enforces an order
	''' between them, so any flag can be True while an earlier-looking one is False.
	''' </summary>
	Private mblnAEActionPlanCreated As Boolean
	Private mblnAECostAnalysisProduced As Boolean
	Private mblnAEEmployerDataVerified As Boolean
	Private mblnAEDeclarationOfComplianceSubmitted As Boolean
	Private mblnTalmevikToSubmitAEComms As Boolean
	Private mblnTalmevikToProduceAELetters As Boolean
	Private mstrCompanyEmailSubject As String
	Private mstrCompanyEmailMessage As String
	Private mblnNestRetrieveCurrentSetupDetails As Boolean
	Private mlngenmMonthlyPayslipDateSetting As Long
	''' <summary>
	''' No range check is applied. The default 0, and values beyond 31, are stored as given. Nothing
	''' ties this value to enmMonthlyPayslipDateSetting or to the week and day pair below, so the
	''' reader decides which of them applies.
	''' </summary>
	Private mlngDayOfMonth As Long
	''' <summary>
	''' Stored as a Long, not as System.DayOfWeek. A DayOfWeek value widens to Long implicitly, with
	''' Sunday as 0, but nothing here fixes which numbering the stored value follows.
	''' </summary>
	Private mlngenmWeekInMonth As Long
	Private mlngenmDayOfWeek As Long
	Private mstrAutoEnrolmentNotes As String
	Private mdtmNextThreeYearAnniversary As Date
	Private mlngFKLUInvoiceFrequency As Long
	Private mlngenmInvoiceMethod As Long
	Private mlngInvoiceDueDays As Long
	Private mlngenmAutoChaseLevel As Long
	Private mblnVATApplicable As Boolean
	''' <summary>
	''' EnableInvoicing does not gate the other invoice properties. Every invoice value keeps
	''' whatever was assigned while this flag is False.
	''' </summary>
	Private mblnEnableInvoicing As Boolean
	''' <summary>
	''' If a caller builds a number by joining prefix, number and suffix with the &amp; operator, a
	''' prefix or suffix still at Nothing contributes nothing. This is because VB concatenation
	''' treats Nothing as an empty string. For example, "INV" &amp; 42 &amp; Nothing gives "INV42".
	''' </summary>
	Private mstrInvoicePrefix As String
	Private mstrInvoiceSuffix As String
	Private mlngInvoiceNumberSeed As Long
	''' <summary>
	''' A new object holds 0 here, which is none of the three values listed on the property, until a
	''' caller assigns one. The setter takes any Long, so values outside 1 to 3 are stored
	''' unchanged.
	''' </summary>
	Private mlngenmPayPeriodPRPType As Long
	''' <summary>
	''' The four letter strings are independent and Nothing until set. Assigning one leaves the
	''' others as they were.
	''' </summary>
	Private mstrAutoEnrolmentLetter As String
	Private mstrAutoEnrolmentInsert As String
	Private mstrNonEnrolmentLetter As String
	Private mstrPostponementLetter As String
	Private mdtmLastSyncedWithPensionProvider As Date
	''' <summary>
	''' ReEnrolmentDate is set on its own. It is not computed from ThreeYearAnniversary or
	''' NextThreeYearAnniversary, or the other way round.
	''' </summary>
	Private mdtmReEnrolmentDate As Date
	Private mstrCompaniesHouseNumber As String
	Private mstrMiraRexLetterCode As String
	Private mblnCompanyAutoEnrolmentSettingsSelected As Boolean
	Private mblnQualifyingEarningsConfigured As Boolean
	Private mlngenmNetToGrossPensionOperation As Long
	Private mstrAccountingReference As String
	Private mlngenmBillingModel As Long
	Private mlngWFKPortalRegistration As Long
	Private mlngenmApprenticeLevyClaimStatus As Long
	''' <summary>
	''' ApprenticeLevyAllowance and BFApprenticeLevyPaid are Doubles set separately. Neither is
	''' reduced when the other changes, and no sign check stops a negative amount.
	''' </summary>
	Private mdblApprenticeLevyAllowance As Double
	Private mdblBFApprenticeLevyPaid As Double
	''' <summary>
	''' ApprenticeLevyBFPeriod and EABroughtForwardPeriod are separate Longs. Setting one does not
	''' move the other.
	''' </summary>
	Private mlngApprenticeLevyBFPeriod As Long
	Private mblnAERedeclarationOfComplianceSubmitted As Boolean
	''' <summary>
	''' A Double with no sign or range check. A negative discount, or one larger than an invoice
	''' total, is stored as given.
	''' </summary>
	Private mdblInvoiceDiscountAmount As Double
	Private mblnBasicPlusHolidayInUmbrellaEarnings As Boolean
	''' <summary>
	''' Both override values sit beside ApprenticeLevyAllowance and BFApprenticeLevyPaid without
	''' replacing them. All of them start at 0, so an override of 0 cannot be told apart from an
	''' unset override by value alone.
	''' </summary>
	Private mdblApprenticeLevyOverride As Double
	Private mdblApprenticeLevyAllowanceOverride As Double
	Private mlngenmInvoiceDateOption As Long
	''' <summary>
	''' BACSReference is separate from AutoPayRef and from the other reference strings. Assigning it
	''' does not fill or clear them.
	''' </summary>
	Private mstrBACSReference As String
	Private mlngenmPortalSynchronisation As Long
	Private mlngenmEmployeePortalAccess As Long
	Private mlngenmEmployeePayslipReleaseTiming As Long
	Private mlngenmEmployeeP60ReleaseTiming As Long
	Private mlngenmEmployeeP45ReleaseTiming As Long
	Private mlngenmPayslipType As Long
	Private mlngenmCompanyPortalAccess As Long
	Private mlngenmAllowCompanyToSetRemittancePaid As Long

    ''' <summary>
    ''' Only a stored number. Assigning it does not load, reload or clear any other field, and
    ''' WPKCompany and TargetPK are separate values that do not follow it.
    ''' </summary>
    Public Property PKCompany() As Long
        Get
            Return mlngPKCompany
        End Get
        Set(ByVal value As Long)
            mlngPKCompany = value
        End Set
    End Property

    Public Property FKBankAccount() As Long
        Get
            Return mlngFKBankAccount
        End Get
        Set(ByVal value As Long)
            mlngFKBankAccount = value
        End Set
    End Property

    Public Property FKLUPayFrequency() As Long
        Get
            Return mlngFKLUPayFrequency
        End Get
        Set(ByVal value As Long)
            mlngFKLUPayFrequency = value
        End Set
    End Property

    Public Property FKLUBACSFileFormat() As Long
        Get
            Return mlngFKLUBACSFileFormat
        End Get
        Set(ByVal value As Long)
            mlngFKLUBACSFileFormat = value
        End Set
    End Property

    Public Property FKContact() As Long
        Get
            Return mlngFKContact
        End Get
        Set(ByVal value As Long)
            mlngFKContact = value
        End Set
    End Property

    Public Property FKPayslipReport() As Long
        Get
            Return mlngFKPayslipReport
        End Get
        Set(ByVal value As Long)
            mlngFKPayslipReport = value
        End Set
    End Property

    Public Property GLCode() As String
        Get
            Return mstrGLCode
        End Get
        Set(ByVal value As String)
            mstrGLCode = value
        End Set
    End Property

    Public Property GLCodeCompanyLength() As Long
        Get
            Return mlngGLCodeCompanyLength
        End Get
        Set(ByVal value As Long)
            mlngGLCodeCompanyLength = value
        End Set
    End Property

    Public Property GLCodeDivisionLength() As Long
        Get
            Return mlngGLCodeDivisionLength
        End Get
        Set(ByVal value As Long)
            mlngGLCodeDivisionLength = value
        End Set
    End Property

    Public Property GLCodeDepartmentLength() As Long
        Get
            Return mlngGLCodeDepartmentLength
        End Get
        Set(ByVal value As Long)
            mlngGLCodeDepartmentLength = value
        End Set
    End Property

    Public Property GLCodeLocationLength() As Long
        Get
            Return mlngGLCodeLocationLength
        End Get
        Set(ByVal value As Long)
            mlngGLCodeLocationLength = value
        End Set
    End Property

    Public Property GLCodeEventLength() As Long
        Get
            Return mlngGLCodeEventLength
        End Get
        Set(ByVal value As Long)
            mlngGLCodeEventLength = value
        End Set
    End Property

    Public Property GLCodeCompanyPosition() As Long
        Get
            Return mlngGLCodeCompanyPosition
        End Get
        Set(ByVal value As Long)
            mlngGLCodeCompanyPosition = value
        End Set
    End Property

    Public Property GLCodeDivisionPosition() As Long
        Get
            Return mlngGLCodeDivisionPosition
        End Get
        Set(ByVal value As Long)
            mlngGLCodeDivisionPosition = value
        End Set
    End Property

    Public Property GLCodeDepartmentPosition() As Long
        Get
            Return mlngGLCodeDepartmentPosition
        End Get
        Set(ByVal value As Long)
            mlngGLCodeDepartmentPosition = value
        End Set
    End Property

    Public Property GLCodeLocationPosition() As Long
        Get
            Return mlngGLCodeLocationPosition
        End Get
        Set(ByVal value As Long)
            mlngGLCodeLocationPosition = value
        End Set
    End Property

    Public Property GLCodeEventPosition() As Long
        Get
            Return mlngGLCodeEventPosition
        End Get
        Set(ByVal value As Long)
            mlngGLCodeEventPosition = value
        End Set
    End Property

    Public Property VPCompanyRef() As String
        Get
            Return mstrVPCompanyRef
        End Get
        Set(ByVal value As String)
            mstrVPCompanyRef = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return mstrCompanyName
        End Get
        Set(ByVal value As String)
            mstrCompanyName = value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return mstrAddress1
        End Get
        Set(ByVal value As String)
            mstrAddress1 = value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return mstrAddress2
        End Get
        Set(ByVal value As String)
            mstrAddress2 = value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Return mstrAddress3
        End Get
        Set(ByVal value As String)
            mstrAddress3 = value
        End Set
    End Property

    Public Property Address4() As String
        Get
            Return mstrAddress4
        End Get
        Set(ByVal value As String)
            mstrAddress4 = value
        End Set
    End Property

    Public Property Postcode() As String
        Get
            Return mstrPostcode
        End Get
        Set(ByVal value As String)
            mstrPostcode = value
        End Set
    End Property


    Public Property Country() As String
        Get
            Return mstrCountry
        End Get
        Set(ByVal value As String)
            mstrCountry = value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return mstrPhoneNumber
        End Get
        Set(ByVal value As String)
            mstrPhoneNumber = value
        End Set
    End Property

    Public Property TaxRef() As String
        Get
            Return mstrTaxRef
        End Get
        Set(ByVal value As String)
            mstrTaxRef = value
        End Set
    End Property

    Public Property AutoPayRef() As String
        Get
            Return mstrAutoPayRef
        End Get
        Set(ByVal value As String)
            mstrAutoPayRef = value
        End Set
    End Property

    Public Property AutoPayAcNo() As String
        Get
            Return mstrAutoPayAcNo
        End Get
        Set(ByVal value As String)
            mstrAutoPayAcNo = value
        End Set
    End Property

    Public Property AutoPayCustomerNumber() As String
        Get
            Return mstrAutoPayCustomerNumber
        End Get
        Set(ByVal value As String)
            mstrAutoPayCustomerNumber = value
        End Set
    End Property

    Public Property Department() As Boolean
        Get
            Return mblnDepartment
        End Get
        Set(ByVal value As Boolean)
            mblnDepartment = value
        End Set
    End Property

    Public Property Division() As Boolean
        Get
            Return mblnDivision
        End Get
        Set(ByVal value As Boolean)
            mblnDivision = value
        End Set
    End Property

    Public Property Location() As Boolean
        Get
            Return mblnLocation
        End Get
        Set(ByVal value As Boolean)
            mblnLocation = value
        End Set
    End Property

    Public Property ViewByDepartment() As Long
        Get
            Return mlngViewByDepartment
        End Get
        Set(ByVal value As Long)
            mlngViewByDepartment = value
        End Set
    End Property

    Public Property ViewByDivision() As Long
        Get
            Return mlngViewByDivision
        End Get
        Set(ByVal value As Long)
            mlngViewByDivision = value
        End Set
    End Property

    Public Property ViewByLocation() As Long
        Get
            Return mlngViewByLocation
        End Get
        Set(ByVal value As Long)
            mlngViewByLocation = value
        End Set
    End Property


    Public Property NICMethod() As Long
        Get
            Return mlngNICMethod
        End Get
        Set(ByVal value As Long)
            mlngNICMethod = value
        End Set
    End Property

    Public Property CalculationType() As Long
        Get
            Return mlngCalculationType
        End Get
        Set(ByVal value As Long)
            mlngCalculationType = value
        End Set
    End Property

    Public Property SERelief() As Boolean
        Get
            Return mblnSERelief
        End Get
        Set(ByVal value As Boolean)
            mblnSERelief = value
        End Set
    End Property

    Public Property ForenamesOnPayslip() As Boolean
        Get
            Return mblnForenamesOnPayslip
        End Get
        Set(ByVal value As Boolean)
            mblnForenamesOnPayslip = value
        End Set
    End Property

    Public Property DisplayForenames() As Boolean
        Get
            Return mblnDisplayForenames
        End Get
        Set(ByVal value As Boolean)
            mblnDisplayForenames = value
        End Set
    End Property

    Public Property ShowPayMethod() As Boolean
        Get
            Return mblnShowPayMethod
        End Get
        Set(ByVal value As Boolean)
            mblnShowPayMethod = value
        End Set
    End Property

    Public Property PrintZeroNetPay() As Boolean
        Get
            Return mblnPrintZeroNetPay
        End Get
        Set(ByVal value As Boolean)
            mblnPrintZeroNetPay = value
        End Set
    End Property

    Public Property EOYPermit() As String
        Get
            Return mstrEOYPermit
        End Get
        Set(ByVal value As String)
            mstrEOYPermit = value
        End Set
    End Property

    Public Property Rounding() As Double
        Get
            Return mdblRounding
        End Get
        Set(ByVal value As Double)
            mdblRounding = value
        End Set
    End Property

    Public Property StaffNoLength() As Long
        Get
            Return mlngStaffNoLength
        End Get
        Set(ByVal value As Long)
            mlngStaffNoLength = value
        End Set
    End Property

    Public Property PayPeriodsAccepted() As Boolean
        Get
            Return mblnPayPeriodsAccepted
        End Get
        Set(ByVal value As Boolean)
            mblnPayPeriodsAccepted = value
        End Set
    End Property

    Public Property Closed() As Boolean
        Get
            Return mblnClosed
        End Get
        Set(ByVal value As Boolean)
            mblnClosed = value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return mblnLocked
        End Get
        Set(ByVal value As Boolean)
            mblnLocked = value
        End Set
    End Property

    Public Property TaxCodesUplifted() As Boolean
        Get
            Return mblnTaxCodesUplifted
        End Get
        Set(ByVal value As Boolean)
            mblnTaxCodesUplifted = value
        End Set
    End Property

    Public Property PrintSecurityPayslipBoxes() As Boolean
        Get
            Return mblnPrintSecurityPayslipBoxes
        End Get
        Set(ByVal value As Boolean)
            mblnPrintSecurityPayslipBoxes = value
        End Set
    End Property

    Public Property SortByStaffNumber() As Boolean
        Get
            Return mblnSortByStaffNumber
        End Get
        Set(ByVal value As Boolean)
            mblnSortByStaffNumber = value
        End Set
    End Property

    Public Property SortByStaffName() As Boolean
        Get
            Return mblnSortByStaffName
        End Get
        Set(ByVal value As Boolean)
            mblnSortByStaffName = value
        End Set
    End Property

    Public Property SortByCurrentTaxPeriod() As Boolean
        Get
            Return mblnSortByCurrentTaxPeriod
        End Get
        Set(ByVal value As Boolean)
            mblnSortByCurrentTaxPeriod = value
        End Set
    End Property

    Public Property IncludeLeavers() As Boolean
        Get
            Return mblnIncludeLeavers
        End Get
        Set(ByVal value As Boolean)
            mblnIncludeLeavers = value
        End Set
    End Property


    Public Property AlwaysExpandDisplayTree() As Boolean
        Get
            Return mblnAlwaysExpandDisplayTree
        End Get
        Set(ByVal value As Boolean)
            mblnAlwaysExpandDisplayTree = value
        End Set
    End Property


    Public Property MigrationToNextTaxYear() As Long
        Get
            Return mlngMigrationToNextTaxYear
        End Get
        Set(ByVal value As Long)
            mlngMigrationToNextTaxYear = value
        End Set
    End Property


    Public Property SinglePayslipPerPage() As Boolean
        Get
            Return mblnSinglePayslipPerPage
        End Get
        Set(ByVal value As Boolean)
            mblnSinglePayslipPerPage = value
        End Set
    End Property

    Public Property ShowBACSHeader() As Boolean
        Get
            Return mblnShowBACSHeader
        End Get
        Set(ByVal value As Boolean)
            mblnShowBACSHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Long rather than EnumYesNoSchemeType. Assigning a member of that enum widens it to
    ''' Long implicitly, while reading the value back as the enum needs CType, and that conversion
    ''' keeps any unmatched number as an unnamed value.
    ''' </summary>
    Public Property SchemeType() As Long
        Get
            Return mlngSchemeType
        End Get
        Set(ByVal value As Long)
            mlngSchemeType = value
        End Set
    End Property

    Public Property ECON() As String
        Get
            Return mstrECON
        End Get
        Set(ByVal value As String)
            mstrECON = value
        End Set
    End Property

    Public Property ECONSuffix() As String
        Get
            Return mstrECONSuffix
        End Get
        Set(ByVal value As String)
            mstrECONSuffix = value
        End Set
    End Property


    Public Property ECONSchemeType() As Long
        Get
            Return mlngECONSchemeType
        End Get
        Set(ByVal value As Long)
            mlngECONSchemeType = value
        End Set
    End Property

    Public Property LockedDate() As Date
        Get
            Return mdtmLockedDate
        End Get
        Set(ByVal value As Date)
            mdtmLockedDate = value
        End Set
    End Property

    Public Property LockedBy() As String
        Get
            Return mstrLockedBy
        End Get
        Set(ByVal value As String)
            mstrLockedBy = value
        End Set
    End Property

    Public Property CreationDate() As Date
        Get
            Return mdtmCreationDate
        End Get
        Set(ByVal value As Date)
            mdtmCreationDate = value
        End Set
    End Property

    Public Property ModificationDate() As Date
        Get
            Return mdtmModificationDate
        End Get
        Set(ByVal value As Date)
            mdtmModificationDate = value
        End Set
    End Property

    Public Property BACSDefaultPath() As String
        Get
            Return mstrBACSDefaultPath
        End Get
        Set(ByVal value As String)
            mstrBACSDefaultPath = value
        End Set
    End Property

    Public Property ShowHolidayPay() As Boolean
        Get
            Return mblnShowHolidayPay
        End Get
        Set(ByVal value As Boolean)
            mblnShowHolidayPay = value
        End Set
    End Property

    Public Property ShowEmployersPension() As Boolean
        Get
            Return mblnShowEmployersPension
        End Get
        Set(ByVal value As Boolean)
            mblnShowEmployersPension = value
        End Set
    End Property

    Public Property PrintSalutation() As Boolean
        Get
            Return mblnPrintSalutation
        End Get
        Set(ByVal value As Boolean)
            mblnPrintSalutation = value
        End Set
    End Property

    Public Property SuppressTitles() As Boolean
        Get
            Return mblnSuppressTitles
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressTitles = value
        End Set
    End Property

    Public Property ShowAddressOnPayrollLabels() As Boolean
        Get
            Return mblnShowAddressOnPayrollLabels
        End Get
        Set(ByVal value As Boolean)
            mblnShowAddressOnPayrollLabels = value
        End Set
    End Property

    Public Property PayifNoHours() As Boolean
        Get
            Return mblnPayifNoHours
        End Get
        Set(ByVal value As Boolean)
            mblnPayifNoHours = value
        End Set
    End Property

    Public Property HolidayGPPer() As Double
        Get
            Return mdblHolidayGPPer
        End Get
        Set(ByVal value As Double)
            mdblHolidayGPPer = value
        End Set
    End Property

    Public Property GrossPayLimit() As Double
        Get
            Return mdblGrossPayLimit
        End Get
        Set(ByVal value As Double)
            mdblGrossPayLimit = value
        End Set
    End Property

    Public Property TreeViewDisplayOrder() As Long
        Get
            Return mlngTreeViewDisplayOrder
        End Get
        Set(ByVal value As Long)
            mlngTreeViewDisplayOrder = value
        End Set
    End Property

    Public Property ShowHolidayCredits() As Boolean
        Get
            Return mblnShowHolidayCredits
        End Get
        Set(ByVal value As Boolean)
            mblnShowHolidayCredits = value
        End Set
    End Property

    Public Property RemittersNarrative() As String
        Get
            Return mstrRemittersNarrative
        End Get
        Set(ByVal value As String)
            mstrRemittersNarrative = value
        End Set
    End Property


    Public Property BeneficiaryNarrative() As String
        Get
            Return mstrBeneficiaryNarrative
        End Get
        Set(ByVal value As String)
            mstrBeneficiaryNarrative = value
        End Set
    End Property

    Public Property PageThrowSections() As Boolean
        Get
            Return mblnPageThrowSections
        End Get
        Set(ByVal value As Boolean)
            mblnPageThrowSections = value
        End Set
    End Property


    Public Property SupressSupercededP11() As Boolean
        Get
            Return mblnSupressSupercededP11
        End Get
        Set(ByVal value As Boolean)
            mblnSupressSupercededP11 = value
        End Set
    End Property

    Public Property ParallelRun() As Boolean
        Get
            Return mblnParallelRun
        End Get
        Set(ByVal value As Boolean)
            mblnParallelRun = value
        End Set
    End Property

    Public Property BacsReportIncOpenedEmp() As Boolean
        Get
            Return mblnBacsReportIncOpenedEmp
        End Get
        Set(ByVal value As Boolean)
            mblnBacsReportIncOpenedEmp = value
        End Set
    End Property

    ''' <summary>
    ''' Any real date compares greater than an unset GoLiveDate of Date.MinValue. A test such as
    ''' payDate &gt;= GoLiveDate is therefore True for every pay date while this is unset.
    ''' </summary>
    Public Property GoLiveDate() As Date
        Get
            Return mdtmGoLiveDate
        End Get
        Set(ByVal value As Date)
            mdtmGoLiveDate = value
        End Set
    End Property

    Public Property FKTaxDistrict() As Long
        Get
            Return mlngFKTaxDistrict
        End Get
        Set(ByVal value As Long)
            mlngFKTaxDistrict = value
        End Set
    End Property

    Public Property CompanyGLCode() As String
        Get
            Return mstrCompanyGLCode
        End Get
        Set(ByVal value As String)
            mstrCompanyGLCode = value
        End Set
    End Property

    Public Property DisableHolCreditWarning() As Boolean
        Get
            Return mblnDisableHolCreditWarning
        End Get
        Set(ByVal value As Boolean)
            mblnDisableHolCreditWarning = value
        End Set
    End Property

    Public Property CalcAuditNINetRebate() As Boolean
        Get
            Return mblnCalcAuditNINetRebate
        End Get
        Set(ByVal value As Boolean)
            mblnCalcAuditNINetRebate = value
        End Set
    End Property


    Public Property SuppressTitleShading() As Boolean
        Get
            Return mblnSuppressTitleShading
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressTitleShading = value
        End Set
    End Property

    Public Property HolCreditsIncStatPayments() As Boolean
        Get
            Return mblnHolCreditsIncStatPayments
        End Get
        Set(ByVal value As Boolean)
            mblnHolCreditsIncStatPayments = value
        End Set
    End Property

    Public Property SenderId() As String
        Get
            Return mstrSenderId
        End Get
        Set(ByVal value As String)
            mstrSenderId = value
        End Set
    End Property

    Public Property AuthenicationValue() As String
        Get
            Return mstrAuthenicationValue
        End Get
        Set(ByVal value As String)
            mstrAuthenicationValue = value
        End Set
    End Property

    Public Property P14UniqueID() As String
        Get
            Return mstrP14UniqueID
        End Get
        Set(ByVal value As String)
            mstrP14UniqueID = value
        End Set
    End Property


    Public Property EOYAccepted() As Boolean
        Get
            Return mblnEOYAccepted
        End Get
        Set(ByVal value As Boolean)
            mblnEOYAccepted = value
        End Set
    End Property


    Public Property ClientNumber() As String
        Get
            Return mstrClientNumber
        End Get
        Set(ByVal value As String)
            mstrClientNumber = value
        End Set
    End Property


    Public Property CompanyIndex() As Long
        Get
            Return mlngCompanyIndex
        End Get
        Set(ByVal value As Long)
            mlngCompanyIndex = value
        End Set
    End Property

    Public Property AverageHoursPeriod() As Long
        Get
            Return mlngAverageHoursPeriod
        End Get
        Set(ByVal value As Long)
            mlngAverageHoursPeriod = value
        End Set
    End Property

    Public Property FontSize() As Long
        Get
            Return mlngFontSize
        End Get
        Set(ByVal value As Long)
            mlngFontSize = value
        End Set
    End Property


    Public Property ShowEeCostIRRem() As Boolean
        Get
            Return mblnShowEeCostIRRem
        End Get
        Set(ByVal value As Boolean)
            mblnShowEeCostIRRem = value
        End Set
    End Property

    Public Property EmployeePayAdvice() As Boolean
        Get
            Return mblnEmployeePayAdvice
        End Get
        Set(ByVal value As Boolean)
            mblnEmployeePayAdvice = value
        End Set
    End Property

    Public Property FKSection() As Long
        Get
            Return mlngFKSection
        End Get
        Set(ByVal value As Long)
            mlngFKSection = value
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return mstrEmailAddress
        End Get
        Set(ByVal value As String)
            mstrEmailAddress = value
        End Set
    End Property

    Public Property AccountOfficeRef() As String
        Get
            Return mstrAccountOfficeRef
        End Get
        Set(ByVal value As String)
            mstrAccountOfficeRef = value
        End Set
    End Property

    Public Property AccountOffice() As String
        Get
            Return mstrAccountOffice
        End Get
        Set(ByVal value As String)
            mstrAccountOffice = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored string itself. The getter does not mask or transform it in any way.
    ''' </summary>
    Public Property EmailPassword() As String
        Get
            Return mstrEmailPassword
        End Get
        Set(ByVal value As String)
            mstrEmailPassword = value
        End Set
    End Property

    Public Property CessationDate() As Date
        Get
            Return mdtmCessationDate
        End Get
        Set(ByVal value As Date)
            mdtmCessationDate = value
        End Set
    End Property

    Public Property FBI2Registered() As Boolean
        Get
            Return mblnFBI2Registered
        End Get
        Set(ByVal value As Boolean)
            mblnFBI2Registered = value
        End Set
    End Property


    Public Property CHAPSAdviceIndicator() As Boolean
        Get
            Return mblnCHAPSAdviceIndicator
        End Get
        Set(ByVal value As Boolean)
            mblnCHAPSAdviceIndicator = value
        End Set
    End Property


    Public Property CHAPSPaymentNarrative() As String
        Get
            Return mstrCHAPSPaymentNarrative
        End Get
        Set(ByVal value As String)
            mstrCHAPSPaymentNarrative = value
        End Set
    End Property


    Public Property EOYCorreleationID() As String
        Get
            Return mstrEOYCorreleationID
        End Get
        Set(ByVal value As String)
            mstrEOYCorreleationID = value
        End Set
    End Property


    Public Property EOYStatus() As String
        Get
            Return mstrEOYStatus
        End Get
        Set(ByVal value As String)
            mstrEOYStatus = value
        End Set
    End Property

    Public Property EOYP35PartCorreleationID() As String
        Get
            Return mstrEOYP35PartCorreleationID
        End Get
        Set(ByVal value As String)
            mstrEOYP35PartCorreleationID = value
        End Set
    End Property


    Public Property EOYP35PartStatus() As String
        Get
            Return mstrEOYP35PartStatus
        End Get
        Set(ByVal value As String)
            mstrEOYP35PartStatus = value
        End Set
    End Property


    Public Property EOYP14PartCorreleationID() As String
        Get
            Return mstrEOYP14PartCorreleationID
        End Get
        Set(ByVal value As String)
            mstrEOYP14PartCorreleationID = value
        End Set
    End Property


    Public Property EOYP14PartStatus() As String
        Get
            Return mstrEOYP14PartStatus
        End Get
        Set(ByVal value As String)
            mstrEOYP14PartStatus = value
        End Set
    End Property


    Public Property EOYError() As String
        Get
            Return mstrEOYError
        End Get
        Set(ByVal value As String)
            mstrEOYError = value
        End Set
    End Property

    Public Property EOYP35PartError() As String
        Get
            Return mstrEOYP35PartError
        End Get
        Set(ByVal value As String)
            mstrEOYP35PartError = value
        End Set
    End Property


    Public Property EOYP14PartError() As String
        Get
            Return mstrEOYP14PartError
        End Get
        Set(ByVal value As String)
            mstrEOYP14PartError = value
        End Set
    End Property

    Public Property YTDIRRem() As Boolean
        Get
            Return mblnYTDIRRem
        End Get
        Set(ByVal value As Boolean)
            mblnYTDIRRem = value
        End Set
    End Property

    Public Property UserDefinedLabel1() As String
        Get
            Return mstrUserDefinedLabel1
        End Get
        Set(ByVal value As String)
            mstrUserDefinedLabel1 = value
        End Set
    End Property

    Public Property UserDefinedLabel2() As String
        Get
            Return mstrUserDefinedLabel2
        End Get
        Set(ByVal value As String)
            mstrUserDefinedLabel2 = value
        End Set
    End Property

    Public Property UserDefinedLabel3() As String
        Get
            Return mstrUserDefinedLabel3
        End Get
        Set(ByVal value As String)
            mstrUserDefinedLabel3 = value
        End Set
    End Property

    Public Property UserDefinedLabel4() As String
        Get
            Return mstrUserDefinedLabel4
        End Get
        Set(ByVal value As String)
            mstrUserDefinedLabel4 = value
        End Set
    End Property

    Public Property UserDefinedLabel5() As String
        Get
            Return mstrUserDefinedLabel5
        End Get
        Set(ByVal value As String)
            mstrUserDefinedLabel5 = value
        End Set
    End Property


    Public Property FKCompanyExtension() As Long
        Get
            Return mlngFKCompanyExtension
        End Get
        Set(ByVal value As Long)
            mlngFKCompanyExtension = value
        End Set
    End Property


    Public Property WindowedOHPZ1() As Boolean
        Get
            Return mblnWindowedOHPZ1
        End Get
        Set(ByVal value As Boolean)
            mblnWindowedOHPZ1 = value
        End Set
    End Property


    Public Property LogoLocation() As String
        Get
            Return mstrLogoLocation
        End Get
        Set(ByVal value As String)
            mstrLogoLocation = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out, and the setter keeps, the very same ADODB.Stream reference, with no
    ''' copy taken. A caller that closes, rewinds or rewrites the stream after assigning it changes
    ''' what this object holds, and the read position is shared by every holder of the reference.
    ''' Nothing, the default, means no stream has been assigned. LogoLocation is a separate field,
    ''' and setting one does not clear or update the other.
    ''' </summary>
    Public Property Logo() As ADODB.Stream
        Get
            Return mimgLogo
        End Get
        Set(ByVal value As ADODB.Stream)
            mimgLogo = value
        End Set
    End Property

    Public Property CoRegNo() As String
        Get
            Return mstrCoRegNo
        End Get
        Set(ByVal value As String)
            mstrCoRegNo = value
        End Set
    End Property

    Public Property VATNo() As String
        Get
            Return mstrVATNo
        End Get
        Set(ByVal value As String)
            mstrVATNo = value
        End Set
    End Property

    Public Property AccountNo() As String
        Get
            Return mstrAccountNo
        End Get
        Set(ByVal value As String)
            mstrAccountNo = value
        End Set
    End Property

    Public Property PrePrintedStationary() As Boolean
        Get
            Return mblnPrePrintedStationary
        End Get
        Set(ByVal value As Boolean)
            mblnPrePrintedStationary = value
        End Set
    End Property


    Public Property NonDisclosure() As Boolean
        Get
            Return mblnNonDisclosure
        End Get
        Set(ByVal value As Boolean)
            mblnNonDisclosure = value
        End Set
    End Property

    Public Property NextInvoiceNo() As Long
        Get
            Return mlngNextInvoiceNo
        End Get
        Set(ByVal value As Long)
            mlngNextInvoiceNo = value
        End Set
    End Property

    Public Property PaymentTerms() As String
        Get
            Return mstrPaymentTerms
        End Get
        Set(ByVal value As String)
            mstrPaymentTerms = value
        End Set
    End Property

    Public Property InvoiceSchedule() As String
        Get
            Return mstrInvoiceSchedule
        End Get
        Set(ByVal value As String)
            mstrInvoiceSchedule = value
        End Set
    End Property

    Public Property InvoiceTemplate() As String
        Get
            Return mstrInvoiceTemplate
        End Get
        Set(ByVal value As String)
            mstrInvoiceTemplate = value
        End Set
    End Property

    Public Property InvoiceLines() As Long
        Get
            Return mlngInvoiceLines
        End Get
        Set(ByVal value As Long)
            mlngInvoiceLines = value
        End Set
    End Property

    Public Property InvCellEmployeeNo() As String
        Get
            Return mstrInvCellEmployeeNo
        End Get
        Set(ByVal value As String)
            mstrInvCellEmployeeNo = value
        End Set
    End Property

    Public Property InvCellEmployeeName() As String
        Get
            Return mstrInvCellEmployeeName
        End Get
        Set(ByVal value As String)
            mstrInvCellEmployeeName = value
        End Set
    End Property

    Public Property InvCellPosition() As String
        Get
            Return mstrInvCellPosition
        End Get
        Set(ByVal value As String)
            mstrInvCellPosition = value
        End Set
    End Property

    Public Property InvCellDescription() As String
        Get
            Return mstrInvCellDescription
        End Get
        Set(ByVal value As String)
            mstrInvCellDescription = value
        End Set
    End Property

    Public Property InvCellRate() As String
        Get
            Return mstrInvCellRate
        End Get
        Set(ByVal value As String)
            mstrInvCellRate = value
        End Set
    End Property

    Public Property InvCellHours() As String
        Get
            Return mstrInvCellHours
        End Get
        Set(ByVal value As String)
            mstrInvCellHours = value
        End Set
    End Property

    Public Property InvCellValue() As String
        Get
            Return mstrInvCellValue
        End Get
        Set(ByVal value As String)
            mstrInvCellValue = value
        End Set
    End Property

    Public Property InvCellReference() As String
        Get
            Return mstrInvCellReference
        End Get
        Set(ByVal value As String)
            mstrInvCellReference = value
        End Set
    End Property

    Public Property InvCellCoRegNo() As String
        Get
            Return mstrInvCellCoRegNo
        End Get
        Set(ByVal value As String)
            mstrInvCellCoRegNo = value
        End Set
    End Property

    Public Property InvCellVATNo() As String
        Get
            Return mstrInvCellVATNo
        End Get
        Set(ByVal value As String)
            mstrInvCellVATNo = value
        End Set
    End Property

    Public Property InvCellInvoiceNo() As String
        Get
            Return mstrInvCellInvoiceNo
        End Get
        Set(ByVal value As String)
            mstrInvCellInvoiceNo = value
        End Set
    End Property

    Public Property InvCellInvoiceDate() As String
        Get
            Return mstrInvCellInvoiceDate
        End Get
        Set(ByVal value As String)
            mstrInvCellInvoiceDate = value
        End Set
    End Property

    Public Property InvCellPONumber() As String
        Get
            Return mstrInvCellPONumber
        End Get
        Set(ByVal value As String)
            mstrInvCellPONumber = value
        End Set
    End Property

    Public Property InvCellAccountNo() As String
        Get
            Return mstrInvCellAccountNo
        End Get
        Set(ByVal value As String)
            mstrInvCellAccountNo = value
        End Set
    End Property

    Public Property InvCellPaymentTerms() As String
        Get
            Return mstrInvCellPaymentTerms
        End Get
        Set(ByVal value As String)
            mstrInvCellPaymentTerms = value
        End Set
    End Property

    Public Property InvCellLogo() As String
        Get
            Return mstrInvCellLogo
        End Get
        Set(ByVal value As String)
            mstrInvCellLogo = value
        End Set
    End Property

    Public Property InvCellTotalNet() As String
        Get
            Return mstrInvCellTotalNet
        End Get
        Set(ByVal value As String)
            mstrInvCellTotalNet = value
        End Set
    End Property

    Public Property InvCellTotalVAT() As String
        Get
            Return mstrInvCellTotalVAT
        End Get
        Set(ByVal value As String)
            mstrInvCellTotalVAT = value
        End Set
    End Property

    Public Property InvCellInvoiceTotal() As String
        Get
            Return mstrInvCellInvoiceTotal
        End Get
        Set(ByVal value As String)
            mstrInvCellInvoiceTotal = value
        End Set
    End Property

    Public Property InvoiceDetailStartRow() As Long
        Get
            Return mlngInvoiceDetailStartRow
        End Get
        Set(ByVal value As Long)
            mlngInvoiceDetailStartRow = value
        End Set
    End Property

    Public Property InvCellInvoiceHeading() As String
        Get
            Return mstrInvCellInvoiceHeading
        End Get
        Set(ByVal value As String)
            mstrInvCellInvoiceHeading = value
        End Set
    End Property

    Public Property InvoiceFolder() As String
        Get
            Return mstrInvoiceFolder
        End Get
        Set(ByVal value As String)
            mstrInvoiceFolder = value
        End Set
    End Property

    Public Property InvCellCustomerAddress() As String
        Get
            Return mstrInvCellCustomerAddress
        End Get
        Set(ByVal value As String)
            mstrInvCellCustomerAddress = value
        End Set
    End Property

    Public Property SuppressTreeView() As Boolean
        Get
            Return mblnSuppressTreeView
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressTreeView = value
        End Set
    End Property

    Public Property SubmissionSerialNo() As String
        Get
            Return mstrSubmissionSerialNo
        End Get
        Set(ByVal value As String)
            mstrSubmissionSerialNo = value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes any Long, including 0 and negative values. A reader that needs a
    ''' fixed-width number must pad it with ToString and a digit format.
    ''' </summary>
    Public Property CompanyBacsNo() As Long
        Get
            Return mlngCompanyBacsNo
        End Get
        Set(ByVal value As Long)
            mlngCompanyBacsNo = value
        End Set
    End Property

    Public Property ShowERNI() As Boolean
        Get
            Return mblnShowERNI
        End Get
        Set(ByVal value As Boolean)
            mblnShowERNI = value
        End Set
    End Property


    Public Property AllowHolAccRelease() As Boolean
        Get
            Return mblnAllowHolAccRelease
        End Get
        Set(ByVal value As Boolean)
            mblnAllowHolAccRelease = value
        End Set
    End Property


    Public Property TemplateRef() As String
        Get
            Return mstrTemplateRef
        End Get
        Set(ByVal value As String)
            mstrTemplateRef = value
        End Set
    End Property

    Public Property GALRALIACompanyDatabaseID() As Long
        Get
            Return mlngGALRALIACompanyDatabaseID
        End Get
        Set(ByVal value As Long)
            mlngGALRALIACompanyDatabaseID = value
        End Set
    End Property

    Public Property BasicPayAdjustment() As Long
        Get
            Return mlngBasicPayAdjustment
        End Get
        Set(ByVal value As Long)
            mlngBasicPayAdjustment = value
        End Set
    End Property


    Public Property ThreePartP45Stat() As Boolean
        Get
            Return mblnThreePartP45Stat
        End Get
        Set(ByVal value As Boolean)
            mblnThreePartP45Stat = value
        End Set
    End Property

    '06/01/2014 TALMEVIK-2228 - Added two new properties
    Public Property BacsPaymentType() As Long
        Get
            Return mlngBacsPaymentType
        End Get
        Set(ByVal value As Long)
            mlngBacsPaymentType = value
        End Set
    End Property

    Public Property ExcludeOnHold() As Boolean
        Get
            Return mblnExcludeOnHold
        End Get
        Set(ByVal value As Boolean)
            mblnExcludeOnHold = value
        End Set
    End Property

    Public Property ShowErsNIEarnOnCalcAudit() As Boolean
        Get
            Return mblnShowErsNIEarnOnCalcAudit
        End Get
        Set(ByVal value As Boolean)
            mblnShowErsNIEarnOnCalcAudit = value
        End Set
    End Property


    Public Property PrintBoxesOnMasterMailer() As Boolean
        Get
            Return mblnPrintBoxesOnMasterMailer
        End Get
        Set(ByVal value As Boolean)
            mblnPrintBoxesOnMasterMailer = value
        End Set
    End Property

    '20/10/2016 TALMEVIK-7030
    Public Property BankOfAmericaFormat() As Boolean
        Get
            Return mblnBankOfAmericaFormat
        End Get
        Set(ByVal value As Boolean)
            mblnBankOfAmericaFormat = value
        End Set
    End Property

    '20/10/2016 TALMEVIK-7031
    Public Property CMECReference() As String
        Get
            Return mstrCMECReference
        End Get
        Set(ByVal value As String)
            mstrCMECReference = value
        End Set
    End Property

    '20/04/2017 TALMEVIK-7829
    Public Property DEOFormat() As Boolean
        Get
            Return mblnDEOFormat
        End Get
        Set(ByVal value As Boolean)
            mblnDEOFormat = value
        End Set
    End Property

    '12/07/17 TALMEVIK-8304
    Public Property Encryptemail() As Boolean
        Get
            Return mblnEncryptemail
        End Get
        Set(ByVal value As Boolean)
            mblnEncryptemail = value
        End Set
    End Property

    '22/02/2019 TALMEVIK-10555
    Public Property SuppressAddressOPHZ() As Boolean
        Get
            Return mblnSuppressAddressOPHZ
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressAddressOPHZ = value
        End Set
    End Property

    '26/03/2018 TALMEVIK-9171
    Public Property APACSBACSNumber() As String
        Get
            Return mstrAPACSBACSNumber
        End Get
        Set(ByVal value As String)
            mstrAPACSBACSNumber = value
        End Set
    End Property

    '02/04/2018 TALMEVIK-9229
    Public Property AutoReportsFolder() As String
        Get
            Return mstrAutoReportsFolder
        End Get
        Set(ByVal value As String)
            mstrAutoReportsFolder = value
        End Set
    End Property

    '02/04/2018 TALMEVIK-9222
    Public Property EmailPayslipToEmp() As Boolean
        Get
            Return mblnEmailPayslipToEmp
        End Get
        Set(ByVal value As Boolean)
            mblnEmailPayslipToEmp = value
        End Set
    End Property

    '17/04/2018 TALMEVIK-9546
    Public Property PayFreqMigrated() As String
        Get
            Return mstrPayFreqMigrated
        End Get
        Set(ByVal value As String)
            mstrPayFreqMigrated = value
        End Set
    End Property

    '10/02/2019 TALMEVIK-10174
    Public Property Salaried() As Boolean
        Get
            Return mblnSalaried
        End Get
        Set(ByVal value As Boolean)
            mblnSalaried = value
        End Set
    End Property

    '06/03/2019 TALMEVIK-10655
    Public Property TargetPK() As Long
        Get
            Return mlngTargetPK
        End Get
        Set(ByVal value As Long)
            mlngTargetPK = value
        End Set
    End Property

    '11/06/2019 TALMEVIK-11237
    Public Property RTIEnabled() As Boolean
        Get
            Return mblnRTIEnabled
        End Get
        Set(ByVal value As Boolean)
            mblnRTIEnabled = value
        End Set
    End Property

    '15/01/2020 TALMEVIK-12188
    Public Property BACSTELIP() As Boolean
        Get
            Return mblnBACSTELIP
        End Get
        Set(ByVal value As Boolean)
            mblnBACSTELIP = value
        End Set
    End Property

    '20/04/2020 TALMEVIK-12831
    Public Property FKRTILog() As Long
        Get
            Return mlngFKRTILog
        End Get
        Set(ByVal value As Long)
            mlngFKRTILog = value
        End Set
    End Property

    ' 26/06/2020 TALMEVIK-12838
    Public Property RTIOnboarded() As Boolean
        Get
            Return mblnRTIOnboarded
        End Get
        Set(ByVal value As Boolean)
            mblnRTIOnboarded = value
        End Set
    End Property

    ' 07/07/2020 TALMEVIK-12736
    Public Property FinalSubmissionSubmitted() As Boolean
        Get
            Return mblnFinalSubmissionSubmitted
        End Get
        Set(ByVal value As Boolean)
            mblnFinalSubmissionSubmitted = value
        End Set
    End Property

    '30/03/2020 TALMEVIK-12769
    'Listing the fields alphabetically to note that these fields have been added.
    '*IrregularPayment
    '*NormalHoursWorked
    Public Property IrregularPayment() As Boolean
        Get
            Return mblnIrregularPayment
        End Get
        Set(ByVal value As Boolean)
            mblnIrregularPayment = value
        End Set
    End Property

    ''' <summary>
    ''' Text, not a number. Reading it as hours needs parsing: Double.Parse(Nothing) throws
    ''' ArgumentNullException, while Double.TryParse returns False for Nothing or for non-numeric
    ''' text. Parsing follows the current culture, so "7.5" is read differently where a comma is the
    ''' decimal mark.
    ''' </summary>
    Public Property NormalHoursWorked() As String
        Get
            Return mstrNormalHoursWorked
        End Get
        Set(ByVal value As String)
            mstrNormalHoursWorked = value
        End Set
    End Property
    '----------------------------------------------------------

    '27/10/2020 TALMEVIK-14157 - Adding a Holiday Hours Field
    Public Property HolidayHours() As Boolean
        Get
            Return mblnHolidayHours
        End Get
        Set(ByVal value As Boolean)
            mblnHolidayHours = value
        End Set
    End Property

    ' 30/05/2022 TALMEVIK-16132
    Public Property HolsAllowance() As Double
        Get
            Return mdblHolsAllowance
        End Get
        Set(ByVal value As Double)
            mdblHolsAllowance = value
        End Set
    End Property

    ' 13/06/2022 TALMEVIK-16519
    Public Property FKLUPaymentMethod() As Long
        Get
            Return mlngFKLUPaymentMethod
        End Get
        Set(ByVal value As Long)
            mlngFKLUPaymentMethod = value
        End Set
    End Property

    ' 23/06/2022 - TALMEVIK-16588
    Public Property PayRate() As Double
        Get
            Return mdblPayRate
        End Get
        Set(ByVal value As Double)
            mdblPayRate = value
        End Set
    End Property

    ' 23/06/2022 - TALMEVIK-16588
    Public Property StdHours() As Double
        Get
            Return mdblStdHours
        End Get
        Set(ByVal value As Double)
            mdblStdHours = value
        End Set
    End Property

    '31/03/2021 TALMEVIK-15173
    Public Property FKLUPensionSchemeType() As Long
        Get
            Return mlngFKLUPensionSchemeType
        End Get
        Set(ByVal value As Long)
            mlngFKLUPensionSchemeType = value
        End Set
    End Property

    '31/03/2021 TALMEVIK-15173
    Public Property FKLUNICode() As Long
        Get
            Return mlngFKLUNICode
        End Get
        Set(ByVal value As Long)
            mlngFKLUNICode = value
        End Set
    End Property

    '19/05/2021 TALMEVIK-14158
    Public Property FKPensionFund() As Long
        Get
            Return mlngFKPensionFund
        End Get
        Set(ByVal value As Long)
            mlngFKPensionFund = value
        End Set
    End Property

    'TALMEVIK-22 18/03/2016 - Adding in a Fax Number and Website Field
    Public Property FaxNumber() As String
        Get
            Return mstrFaxNumber
        End Get
        Set(ByVal value As String)
            mstrFaxNumber = value
        End Set
    End Property

    'TALMEVIK-22 18/03/2016 - Adding in a Fax Number and Website Field
    Public Property Website() As String
        Get
            Return mstrWebsite
        End Get
        Set(ByVal value As String)
            mstrWebsite = value
        End Set
    End Property

    'TALMEVIK-66 11/07/2016 - Need to display the Method of Payment on Quarterly HMRC Reports
    Public Property HMRCPaymentQuarterly() As Boolean
        Get
            Return mblnHMRCPaymentQuarterly
        End Get
        Set(ByVal value As Boolean)
            mblnHMRCPaymentQuarterly = value
        End Set
    End Property

    '22/09/2016
    Public Property WorkTimes() As String
        Get
            Return mstrWorkTimes
        End Get
        Set(ByVal value As String)
            mstrWorkTimes = value
        End Set
    End Property

    '01/11/2016
    Public Property QuarterlyRptText() As String
        Get
            Return mstrQuarterlyRptText
        End Get
        Set(ByVal value As String)
            mstrQuarterlyRptText = value
        End Set
    End Property

    '01/11/2016
    Public Property QuartRptModified() As String
        Get
            Return mstrQuartRptModified
        End Get
        Set(ByVal value As String)
            mstrQuartRptModified = value
        End Set
    End Property

    Public Property Signature() As String
        Get
            Return mstrSignature
        End Get
        Set(ByVal value As String)
            mstrSignature = value
        End Set
    End Property

    'TALMEVIK-22 22/11/2016
    Public Property PayDirect() As Boolean
        Get
            Return mblnPayDirect
        End Get
        Set(ByVal value As Boolean)
            mblnPayDirect = value
        End Set
    End Property

    '06/10/2016 - Required a Total Amount Due Saving into the table
    Public Property TotalDue() As Double
        Get
            Return mdblTotalDue
        End Get
        Set(ByVal value As Double)
            mdblTotalDue = value
        End Set
    End Property

    ' TALMEVIK-13029 12/08/2020
    Public Property EOYTotalSSPRecovery() As Double
        Get
            Return mdblEOYTotalSSPRecovery
        End Get
        Set(ByVal value As Double)
            mdblEOYTotalSSPRecovery = value
        End Set
    End Property

    '01/11/2016 - Saved field, intended for the Footnote on reports
    Public Property Footer() As String
        Get
            Return mstrFooter
        End Get
        Set(ByVal value As String)
            mstrFooter = value
        End Set
    End Property

    '06/09/2018 TALMEVIK-9176 - Adding a Contact Bureau Table
    Public Property FKContactBureau() As Long
        Get
            Return mlngFKContactBureau
        End Get
        Set(ByVal value As Long)
            mlngFKContactBureau = value
        End Set
    End Property

    '07/04/2020 TALMEVIK-12802
    Public Property TotalLinesOnUmbrella() As Boolean
        Get
            Return mblnTotalLinesOnUmbrella
        End Get
        Set(ByVal value As Boolean)
            mblnTotalLinesOnUmbrella = value
        End Set
    End Property

    '27/04/2021 TALMEVIK-15809
    Public Property DutyStart() As Date
        Get
            Return mdtmDutyStart
        End Get
        Set(ByVal value As Date)
            mdtmDutyStart = value
        End Set
    End Property

    '27/04/2021 TALMEVIK-15809
    Public Property DBPasingEnd() As Date
        Get
            Return mdtmDBPasingEnd
        End Get
        Set(ByVal value As Date)
            mdtmDBPasingEnd = value
        End Set
    End Property

    '16/02/2011 TALMEVIK-5616
    Public Property WeeklyPostponement() As Long
        Get
            Return mlngWeeklyPostponement
        End Get
        Set(ByVal value As Long)
            mlngWeeklyPostponement = value
        End Set
    End Property

    '16/02/2011 TALMEVIK-5616
    Public Property TwoWeeklyPostponement() As Long
        Get
            Return mlngTwoWeeklyPostponement
        End Get
        Set(ByVal value As Long)
            mlngTwoWeeklyPostponement = value
        End Set
    End Property

    '16/02/2011 TALMEVIK-5616
    Public Property FourWeeklyPostponement() As Long
        Get
            Return mlngFourWeeklyPostponement
        End Get
        Set(ByVal value As Long)
            mlngFourWeeklyPostponement = value
        End Set
    End Property

    '16/02/2011 TALMEVIK-5616
    Public Property MonthlyPostponement() As Long
        Get
            Return mlngMonthlyPostponement
        End Get
        Set(ByVal value As Long)
            mlngMonthlyPostponement = value
        End Set
    End Property

    'TALMEVIK-5086 Adding a second part to the Unique Part ID.
    Public Property EASNumberOfParts() As Long
        Get
            Return mlngEASNumberOfParts
        End Get
        Set(ByVal value As Long)
            mlngEASNumberOfParts = value
        End Set
    End Property

    'TALMEVIK-5086 Adding a second part to the Unique Part ID.
    Public Property EASUniquePartID() As String
        Get
            Return mstrEASUniquePartID
        End Get
        Set(ByVal value As String)
            mstrEASUniquePartID = value
        End Set
    End Property

    'TALMEVIK-5764 - Late 2012
    Public Property EPSInactivityDate() As Date
        Get
            Return mdtmEPSInactivityDate
        End Get
        Set(ByVal value As Date)
            mdtmEPSInactivityDate = value
        End Set
    End Property

    'TALMEVIK-5940 04/02/2013
    Public Property AnnualTaxMonth() As Long
        Get
            Return mlngAnnualTaxMonth
        End Get
        Set(ByVal value As Long)
            mlngAnnualTaxMonth = value
        End Set
    End Property

    'TALMEVIK-2661 06/02/2014
    Public Property HMRCPayment() As Long
        Get
            Return mlngHMRCPayment
        End Get
        Set(ByVal value As Long)
            mlngHMRCPayment = value
        End Set
    End Property

    'TALMEVIK-2267 - Split PAYE Scheme report and the Calc Audit Report on one page
    Public Property SplitPAYEScheme() As Boolean
        Get
            Return mblnSplitPAYEScheme
        End Get
        Set(ByVal value As Boolean)
            mblnSplitPAYEScheme = value
        End Set
    End Property

    'TALMEVIK-6215 06/10/2015 - One page on single row for the umbrella sorted by Employee Number.
    Public Property OnePageCalcAuditReport() As Boolean
        Get
            Return mblnOnePageCalcAuditReport
        End Get
        Set(ByVal value As Boolean)
            mblnOnePageCalcAuditReport = value
        End Set
    End Property

    'TALMEVIK-2886 - Foreign Tax Deduction
    Public Property ForiegnTaxDeduction() As Boolean
        Get
            Return mblnForiegnTaxDeduction
        End Get
        Set(ByVal value As Boolean)
            mblnForiegnTaxDeduction = value
        End Set
    End Property

    'TALMEVIK-2886 - Foreign Tax Deduction
    Public Property FKAdditionDeductionForiegnTax() As Long
        Get
            Return mlngFKAdditionDeductionForiegnTax
        End Get
        Set(ByVal value As Long)
            mlngFKAdditionDeductionForiegnTax = value
        End Set
    End Property

    ' 13/02/2018 TALMEVIK-9054 - Adding a new field for workers via the portal
    Public Property AllowTalmevikToAssessWorkers() As Boolean
        Get
            Return mblnAllowTalmevikToAssessWorkers
        End Get
        Set(ByVal value As Boolean)
            mblnAllowTalmevikToAssessWorkers = value
        End Set
    End Property

    ' TALMEVIK-8308 Adding in the typical AutoEnrolment Pension Scheme Types
    Public Property FKAEPensionSchemeType() As Long
        Get
            Return mlngFKAEPensionSchemeType
        End Get
        Set(ByVal value As Long)
            mlngFKAEPensionSchemeType = value
        End Set
    End Property

    ' TALMEVIK-8300 05/06/2018 
    Public Property ThreeYearAnniversary() As Date
        Get
            Return mdtmThreeYearAnniversary
        End Get
        Set(ByVal value As Date)
            mdtmThreeYearAnniversary = value
        End Set
    End Property

    ' TALMEVIK-8300 05/06/2018 New field, to simply check if a stage run has happened or not to avoid confusion
    Public Property StagingAssesmentRun() As Boolean
        Get
            Return mblnStagingAssesmentRun
        End Get
        Set(ByVal value As Boolean)
            mblnStagingAssesmentRun = value
        End Set
    End Property

    ' TALMEVIK-9816 03/04/2019 New field, to store Employment Allowance indicator 
    Public Property EmploymentAllowance() As Long
        Get
            Return mlngEmploymentAllowance
        End Get
        Set(ByVal value As Long)
            mlngEmploymentAllowance = value
        End Set
    End Property

    ' TALMEVIK-9746 23/04/2019 New field, to store Corporation Tax Unique Tax Reference
    Public Property COTAXUTR() As String
        Get
            Return mstrCOTAXUTR
        End Get
        Set(ByVal value As String)
            mstrCOTAXUTR = value
        End Set
    End Property

    ' TALMEVIK-9745 23/04/2019 New field, to store Self Assessment Unique Tax Reference
    Public Property SAUTR() As String
        Get
            Return mstrSAUTR
        End Get
        Set(ByVal value As String)
            mstrSAUTR = value
        End Set
    End Property

    ' TALMEVIK-11990 31/10/2019 New field, to hold the FKBankAccount for the Monthly Payments to HMRC
    Public Property FKBankAccountHMRC() As Long
        Get
            Return mlngFKBankAccountHMRC
        End Get
        Set(ByVal value As Long)
            mlngFKBankAccountHMRC = value
        End Set
    End Property

    ' TALMEVIK-11990 31/10/2019 New field, to hold whether the HMRC REpayments are using a bank account or not
    Public Property UseBankForHMRCREpayments() As Boolean
        Get
            Return mblnUseBankForHMRCREpayments
        End Get
        Set(ByVal value As Boolean)
            mblnUseBankForHMRCREpayments = value
        End Set
    End Property

    ' TALMEVIK-11990 31/10/2019 New field, to hold whether the bank account details have been sent to HMRC
    Public Property BankAccountDetailsSentToHMRC() As Boolean
        Get
            Return mblnBankAccountDetailsSentToHMRC
        End Get
        Set(ByVal value As Boolean)
            mblnBankAccountDetailsSentToHMRC = value
        End Set
    End Property

    ' TALMEVIK-11555 12/02/2020 New field, required for the tracking of Employment Allowance submissions to HMRC
    Public Property EmpAllowSubmissionDate() As Date
        Get
            Return mdtmEmpAllowSubmissionDate
        End Get
        Set(ByVal value As Date)
            mdtmEmpAllowSubmissionDate = value
        End Set
    End Property

    '04/08/2020 TALMEVIK-13144
    Public Property MicroEmployerTempRelaxation() As Boolean
        Get
            Return mblnMicroEmployerTempRelaxation
        End Get
        Set(ByVal value As Boolean)
            mblnMicroEmployerTempRelaxation = value
        End Set
    End Property

    'TALMEVIK-8882 17/05/2018 If The Employer wants to Postpone an Assessment on Auto Enrolment
    Public Property PostponeAssessonStaging() As Boolean
        Get
            Return mblnPostponeAssessonStaging
        End Get
        Set(ByVal value As Boolean)
            mblnPostponeAssessonStaging = value
        End Set
    End Property

    ' TALMEVIK-8885 Add a checkbox onto the Postpone Assessment if New Employees should be included.
    Public Property PostponeNewEmployees() As Boolean
        Get
            Return mblnPostponeNewEmployees
        End Get
        Set(ByVal value As Boolean)
            mblnPostponeNewEmployees = value
        End Set
    End Property

    Public Property EnableEJPostponement() As Boolean
        Get
            Return mblnEnableEJPostponement
        End Get
        Set(ByVal value As Boolean)
            mblnEnableEJPostponement = value
        End Set
    End Property

    ' TALMEVIK-17395 
    Public Property PRPalignedToTaxperiod() As Boolean
        Get
            Return mblnPRPalignedToTaxperiod
        End Get
        Set(ByVal value As Boolean)
            mblnPRPalignedToTaxperiod = value
        End Set
    End Property

    'TALMEVIK-14443 Pro Rata Agreement for Enrollment on a particular date ie. Sync all to a payday.
    Public Property ProRataAgreement() As Boolean
        Get
            Return mblnProRataAgreement
        End Get
        Set(ByVal value As Boolean)
            mblnProRataAgreement = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 Pro Rata Agreement, if the Delay Assessment Date option is chosen
    Public Property DelayAssessmentDate() As Date
        Get
            Return mdtmDelayAssessmentDate
        End Get
        Set(ByVal value As Date)
            mdtmDelayAssessmentDate = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 
    Public Property WeeklyPostponementNewEmp() As Long
        Get
            Return mlngWeeklyPostponementNewEmp
        End Get
        Set(ByVal value As Long)
            mlngWeeklyPostponementNewEmp = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 
    Public Property TwoWeeklyPostponementNewEmp() As Long
        Get
            Return mlngTwoWeeklyPostponementNewEmp
        End Get
        Set(ByVal value As Long)
            mlngTwoWeeklyPostponementNewEmp = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 
    Public Property FourWeeklyPostponementNewEmp() As Long
        Get
            Return mlngFourWeeklyPostponementNewEmp
        End Get
        Set(ByVal value As Long)
            mlngFourWeeklyPostponementNewEmp = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 
    Public Property MonthlyPostponementNewEmp() As Long
        Get
            Return mlngMonthlyPostponementNewEmp
        End Get
        Set(ByVal value As Long)
            mlngMonthlyPostponementNewEmp = value
        End Set
    End Property

    'TALMEVIK-14648 27/05/2021 
    Public Property PostponeAllNewEmps() As Long
        Get
            Return mlngPostponeAllNewEmps
        End Get
        Set(ByVal value As Long)
            mlngPostponeAllNewEmps = value
        End Set
    End Property

    '19/09/2019 - TALMEVIK-19832 
    Public Property WeeklyPostponementEJ() As Long
        Get
            Return mlngWeeklyPostponementEJ
        End Get
        Set(ByVal value As Long)
            mlngWeeklyPostponementEJ = value
        End Set
    End Property

    '19/09/2019 - TALMEVIK-19832
    Public Property TwoWeeklyPostponementEJ() As Long
        Get
            Return mlngTwoWeeklyPostponementEJ
        End Get
        Set(ByVal value As Long)
            mlngTwoWeeklyPostponementEJ = value
        End Set
    End Property

    '19/09/2019 - TALMEVIK-19832
    Public Property FourWeeklyPostponementEJ() As Long
        Get
            Return mlngFourWeeklyPostponementEJ
        End Get
        Set(ByVal value As Long)
            mlngFourWeeklyPostponementEJ = value
        End Set
    End Property

    '19/09/2019 - TALMEVIK-19832 
    Public Property MonthlyPostponementEJ() As Long
        Get
            Return mlngMonthlyPostponementEJ
        End Get
        Set(ByVal value As Long)
            mlngMonthlyPostponementEJ = value
        End Set
    End Property

    '19/09/2019 - TALMEVIK-19832
    Public Property PostponeAllEJs() As Long
        Get
            Return mlngPostponeAllEJs
        End Get
        Set(ByVal value As Long)
            mlngPostponeAllEJs = value
        End Set
    End Property

    'TALMEVIK-17395 
    Public Property DefineOwnPostponementOnStaging() As Boolean
        Get
            Return mblnDefineOwnPostponementOnStaging
        End Get
        Set(ByVal value As Boolean)
            mblnDefineOwnPostponementOnStaging = value
        End Set
    End Property

    '02/10/21 TALMEVIK-17629 
    Public Property WholeMonthPostponementOnNewEmp() As Boolean
        Get
            Return mblnWholeMonthPostponementOnNewEmp
        End Get
        Set(ByVal value As Boolean)
            mblnWholeMonthPostponementOnNewEmp = value
        End Set
    End Property

    '02/10/21 TALMEVIK-17629 
    Public Property WholeMonthPostponementOnEJ() As Boolean
        Get
            Return mblnWholeMonthPostponementOnEJ
        End Get
        Set(ByVal value As Boolean)
            mblnWholeMonthPostponementOnEJ = value
        End Set
    End Property

    '26/10/2022. TALMEVIK-17635
    Public Property EffectiveDateOption() As Long
        Get
            Return mlngEffectiveDateOption
        End Get
        Set(ByVal value As Long)
            mlngEffectiveDateOption = value
        End Set
    End Property

    '31/10/2022. TALMEVIK-17628
    Public Property EmailDeliveryMethodEnum() As Long
        Get
            ' A Long despite its name, so any value is accepted, not only defined delivery
            ' methods. A new object holds 0.
            Return mlngEmailDeliveryMethodEnum
        End Get
        Set(ByVal value As Long)
            mlngEmailDeliveryMethodEnum = value
        End Set
    End Property

    Public Property EmailSmtpServer() As String
        Get
            Return mstrEmailSmtpServer
        End Get
        Set(ByVal value As String)
            mstrEmailSmtpServer = value
        End Set
    End Property

    Public Property EmailSmtpPortNo() As Long
        Get
            Return mlngEmailSmtpPortNo
        End Get
        Set(ByVal value As Long)
            mlngEmailSmtpPortNo = value
        End Set
    End Property

    Public Property EmailLoginName() As String
        Get
            Return mstrEmailLoginName
        End Get
        Set(ByVal value As String)
            mstrEmailLoginName = value
        End Set
    End Property

    Public Property EmailLoginPassword() As String
        Get
            Return mstrEmailLoginPassword
        End Get
        Set(ByVal value As String)
            mstrEmailLoginPassword = value
        End Set
    End Property

    Public Property EmailSenderName() As String
        Get
            Return mstrEmailSenderName
        End Get
        Set(ByVal value As String)
            mstrEmailSenderName = value
        End Set
    End Property

    'TALMEVIK-14443 Pro Rata Agreement. Brought Forward Employment Allowance
    Public Property BFEmpAllowance() As Double
        Get
            Return mdblBFEmpAllowance
        End Get
        Set(ByVal value As Double)
            mdblBFEmpAllowance = value
        End Set
    End Property

    'TALMEVIK-17026 16/11/2021
    Public Property EASetAndEPSSubmittedPeriod() As Long
        Get
            Return mlngEASetAndEPSSubmittedPeriod
        End Get
        Set(ByVal value As Long)
            mlngEASetAndEPSSubmittedPeriod = value
        End Set
    End Property

    '07/03/22 TALMEVIK-17576
    Public Property EmailSmtpSSL() As Boolean
        Get
            ' Nothing pairs this flag with EmailSmtpPortNo. True beside any port, or False beside
            ' any port, is stored as given.
            Return mblnEmailSmtpSSL
        End Get
        Set(ByVal value As Boolean)
            mblnEmailSmtpSSL = value
        End Set
    End Property

    Public Property EmailSenderAddress() As String
        Get
            Return mstrEmailSenderAddress
        End Get
        Set(ByVal value As String)
            mstrEmailSenderAddress = value
        End Set
    End Property


    '20/06/2022 TALMEVIK-17350
    Public Property LastDateOfReportedInactivity() As Date
        Get
            Return mdtmLastDateOfReportedInactivity
        End Get
        Set(ByVal value As Date)
            mdtmLastDateOfReportedInactivity = value
        End Set
    End Property

    '19/07/2022 TALMEVIK-17351
    Public Property EmailSubject() As String
        Get
            Return mstrEmailSubject
        End Get
        Set(ByVal value As String)
            mstrEmailSubject = value
        End Set
    End Property

    '19/07/2022 TALMEVIK-17351
    Public Property EmailMessage() As String
        Get
            Return mstrEmailMessage
        End Get
        Set(ByVal value As String)
            mstrEmailMessage = value
        End Set
    End Property

    '28/06/2022 TALMEVIK-17357
    Public Property enmPortalStatus() As Long
        Get
            Return mlngenmPortalStatus
        End Get
        Set(ByVal value As Long)
            mlngenmPortalStatus = value
        End Set
    End Property

    '13/09/2022 TALMEVIK-18184
    Public Property WPKCompany() As Long
        Get
            Return mlngWPKCompany
        End Get
        Set(ByVal value As Long)
            mlngWPKCompany = value
        End Set
    End Property

    '28/06/2022 TALMEVIK-17357
    Public Property enmPortalRowStatus() As Long
        Get
            Return mlngenmPortalRowStatus
        End Get
        Set(ByVal value As Long)
            mlngenmPortalRowStatus = value
        End Set
    End Property

    '21/09/2022 TALMEVIK-18247
    Public Property EABroughtForwardPeriod() As Long
        Get
            Return mlngEABroughtForwardPeriod
        End Get
        Set(ByVal value As Long)
            mlngEABroughtForwardPeriod = value
        End Set
    End Property

    '23/09/2022 TALMEVIK-18360
    Public Property AEActionPlanCreated() As Boolean
        Get
            Return mblnAEActionPlanCreated
        End Get
        Set(ByVal value As Boolean)
            mblnAEActionPlanCreated = value
        End Set
    End Property
    Public Property AECostAnalysisProduced() As Boolean
        Get
            Return mblnAECostAnalysisProduced
        End Get
        Set(ByVal value As Boolean)
            mblnAECostAnalysisProduced = value
        End Set
    End Property
    Public Property AEEmployerDataVerified() As Boolean
        Get
            Return mblnAEEmployerDataVerified
        End Get
        Set(ByVal value As Boolean)
            mblnAEEmployerDataVerified = value
        End Set
    End Property
    Public Property AEDeclarationOfComplianceSubmitted() As Boolean
        Get
            Return mblnAEDeclarationOfComplianceSubmitted
        End Get
        Set(ByVal value As Boolean)
            mblnAEDeclarationOfComplianceSubmitted = value
        End Set
    End Property
    Public Property TalmevikToSubmitAEComms() As Boolean
        Get
            Return mblnTalmevikToSubmitAEComms
        End Get
        Set(ByVal value As Boolean)
            mblnTalmevikToSubmitAEComms = value
        End Set
    End Property
    Public Property TalmevikToProduceAELetters() As Boolean
        Get
            Return mblnTalmevikToProduceAELetters
        End Get
        Set(ByVal value As Boolean)
            mblnTalmevikToProduceAELetters = value
        End Set
    End Property

    '07/10/2022 TALMEVIK-18132
    Public Property CompanyEmailSubject() As String
        Get
            Return mstrCompanyEmailSubject
        End Get
        Set(ByVal value As String)
            mstrCompanyEmailSubject = value
        End Set
    End Property

    '07/10/2022 TALMEVIK-18132
    Public Property CompanyEmailMessage() As String
        Get
            Return mstrCompanyEmailMessage
        End Get
        Set(ByVal value As String)
            mstrCompanyEmailMessage = value
        End Set
    End Property

    Public Property NestRetrieveCurrentSetupDetails() As Boolean
        Get
            Return mblnNestRetrieveCurrentSetupDetails
        End Get
        Set(ByVal value As Boolean)
            mblnNestRetrieveCurrentSetupDetails = value
        End Set
    End Property

    Public Property enmMonthlyPayslipDateSetting() As Long
        Get
            Return mlngenmMonthlyPayslipDateSetting
        End Get
        Set(ByVal value As Long)
            mlngenmMonthlyPayslipDateSetting = value
        End Set
    End Property

    Public Property DayOfMonth() As Long
        Get
            Return mlngDayOfMonth
        End Get
        Set(ByVal value As Long)
            mlngDayOfMonth = value
        End Set
    End Property

    Public Property enmWeekInMonth() As Long
        Get
            Return mlngenmWeekInMonth
        End Get
        Set(ByVal value As Long)
            mlngenmWeekInMonth = value
        End Set
    End Property

    ''' <summary>
    ''' enmWeekInMonth and enmDayOfWeek are set separately from DayOfMonth. Assigning the pair does
    ''' not clear DayOfMonth, and assigning DayOfMonth does not clear the pair.
    ''' </summary>
    Public Property enmDayOfWeek() As Long
        Get
            Return mlngenmDayOfWeek
        End Get
        Set(ByVal value As Long)
            mlngenmDayOfWeek = value
        End Set
    End Property

    '21/09/2022 TALMEVIK-18238

    Public Property AutoEnrolmentNotes() As String
        Get
            Return mstrAutoEnrolmentNotes
        End Get
        Set(ByVal value As String)
            mstrAutoEnrolmentNotes = value
        End Set
    End Property

    '24/08/22 TALMEVIK-18205
    Public Property NextThreeYearAnniversary() As Date
        Get
            Return mdtmNextThreeYearAnniversary
        End Get
        Set(ByVal value As Date)
            mdtmNextThreeYearAnniversary = value
        End Set
    End Property

    '18/08/22. TALMEVIK-17566
    Public Property FKLUInvoiceFrequency() As Long
        Get
            Return mlngFKLUInvoiceFrequency
        End Get
        Set(ByVal value As Long)
            mlngFKLUInvoiceFrequency = value
        End Set
    End Property

    Public Property enmInvoiceMethod() As Long
        Get
            Return mlngenmInvoiceMethod
        End Get
        Set(ByVal value As Long)
            mlngenmInvoiceMethod = value
        End Set
    End Property

    ''' <summary>
    ''' A Long count with no range check. Date.AddDays(InvoiceDueDays) moves forward for a positive
    ''' value and back for a negative one. A value large enough to pass Date.MaxValue makes AddDays
    ''' throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Property InvoiceDueDays() As Long
        Get
            Return mlngInvoiceDueDays
        End Get
        Set(ByVal value As Long)
            mlngInvoiceDueDays = value
        End Set
    End Property

    Public Property enmAutoChaseLevel() As Long
        Get
            Return mlngenmAutoChaseLevel
        End Get
        Set(ByVal value As Long)
            mlngenmAutoChaseLevel = value
        End Set
    End Property

    '07/06/23 TALMEVIK-17634
    Public Property VATApplicable() As Boolean
        Get
            Return mblnVATApplicable
        End Get
        Set(ByVal value As Boolean)
            mblnVATApplicable = value
        End Set
    End Property

    '07/06/23 TALMEVIK-17634
    Public Property EnableInvoicing() As Boolean
        Get
            Return mblnEnableInvoicing
        End Get
        Set(ByVal value As Boolean)
            mblnEnableInvoicing = value
        End Set
    End Property

    '20/03/2023 TALMEVIK-18179
    Public Property InvoicePrefix() As String
        Get
            Return mstrInvoicePrefix
        End Get
        Set(ByVal value As String)
            mstrInvoicePrefix = value
        End Set
    End Property

    '20/03/2023 TALMEVIK-18179
    Public Property InvoiceSuffix() As String
        Get
            Return mstrInvoiceSuffix
        End Get
        Set(ByVal value As String)
            mstrInvoiceSuffix = value
        End Set
    End Property

    '20/03/2023 TALMEVIK-18179
    Public Property InvoiceNumberSeed() As Long
        Get
            ' Nothing here formats this seed. For example, "INV" & 42.ToString("D5") gives
            ' "INV00042", and a Nothing prefix or suffix adds nothing when joined with &.
            Return mlngInvoiceNumberSeed
        End Get
        Set(ByVal value As Long)
            mlngInvoiceNumberSeed = value
        End Set
    End Property

    '15/09/23 TALMEVIK-22057
    ' 1 - Forward 2 - Backward 3 - Blank
    Public Property enmPayPeriodPRPType() As Long
        Get
            Return mlngenmPayPeriodPRPType
        End Get
        Set(ByVal value As Long)
            mlngenmPayPeriodPRPType = value
        End Set
    End Property
    ' 15/02/24 TALMEVIK-22516
    Public Property AutoEnrolmentLetter() As String
        Get
            Return mstrAutoEnrolmentLetter
        End Get
        Set(ByVal value As String)
            mstrAutoEnrolmentLetter = value
        End Set
    End Property

    ' 15/02/24 TALMEVIK-22516
    Public Property AutoEnrolmentInsert() As String
        Get
            Return mstrAutoEnrolmentInsert
        End Get
        Set(ByVal value As String)
            mstrAutoEnrolmentInsert = value
        End Set
    End Property

    ' 15/02/24 TALMEVIK-22516
    Public Property NonEnrolmentLetter() As String
        Get
            Return mstrNonEnrolmentLetter
        End Get
        Set(ByVal value As String)
            mstrNonEnrolmentLetter = value
        End Set
    End Property

    ' 15/02/24 TALMEVIK-22516
    Public Property PostponementLetter() As String
        Get
            Return mstrPostponementLetter
        End Get
        Set(ByVal value As String)
            mstrPostponementLetter = value
        End Set
    End Property

    'TALMEVIK-24401 04/10/2024
    Public Property LastSyncedWithPensionProvider() As Date
        Get
            Return mdtmLastSyncedWithPensionProvider
        End Get
        Set(ByVal value As Date)
            mdtmLastSyncedWithPensionProvider = value
        End Set
    End Property

    Public Property ReEnrolmentDate() As Date
        Get
            Return mdtmReEnrolmentDate
        End Get
        Set(ByVal value As Date)
            mdtmReEnrolmentDate = value
        End Set
    End Property

    Public Property CompaniesHouseNumber() As String
        Get
            Return mstrCompaniesHouseNumber
        End Get
        Set(ByVal value As String)
            mstrCompaniesHouseNumber = value
        End Set
    End Property

    Public Property MiraRexLetterCode() As String
        Get
            Return mstrMiraRexLetterCode
        End Get
        Set(ByVal value As String)
            mstrMiraRexLetterCode = value
        End Set
    End Property

    '23/03/2021 TALMEVIK-14114 Auto Enrolment Administration - Items:3.3 & 3.4
    Public Property CompanyAutoEnrolmentSettingsSelected() As Boolean
        Get
            Return mblnCompanyAutoEnrolmentSettingsSelected
        End Get
        Set(ByVal value As Boolean)
            mblnCompanyAutoEnrolmentSettingsSelected = value
        End Set
    End Property

    '11/06/2021 TALMEVIK-14117 Auto Enrolment Setup - Item:6.3
    Public Property QualifyingEarningsConfigured() As Boolean
        Get
            Return mblnQualifyingEarningsConfigured
        End Get
        Set(ByVal value As Boolean)
            mblnQualifyingEarningsConfigured = value
        End Set
    End Property

    'TALMEVIK-14115 21/06/2021
    Public Property enmNetToGrossPensionOperation() As Long
        Get
            Return mlngenmNetToGrossPensionOperation
        End Get
        Set(ByVal value As Long)
            mlngenmNetToGrossPensionOperation = value
        End Set
    End Property

    'TALMEVIK-24025 13/09/2024
    Public Property AccountingReference() As String
        Get
            Return mstrAccountingReference
        End Get
        Set(ByVal value As String)
            mstrAccountingReference = value
        End Set
    End Property

    '16/08/24 TALMEVIK-21902
    Public Property enmBillingModel() As Long
        Get
            Return mlngenmBillingModel
        End Get
        Set(ByVal value As Long)
            mlngenmBillingModel = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from WPKCompany and PKCompany. Assigning one of these three values does not
    ''' change the others.
    ''' </summary>
    Public Property WFKPortalRegistration() As Long
        Get
            Return mlngWFKPortalRegistration
        End Get
        Set(ByVal value As Long)
            mlngWFKPortalRegistration = value
        End Set
    End Property

    ' 17/01/25 TALMEVIK-23781
    Public Property enmApprenticeLevyClaimStatus() As Long
        Get
            Return mlngenmApprenticeLevyClaimStatus
        End Get
        Set(ByVal value As Long)
            mlngenmApprenticeLevyClaimStatus = value
        End Set
    End Property

    ' 17/01/25 TALMEVIK-23781
    Public Property ApprenticeLevyAllowance() As Double
        Get
            Return mdblApprenticeLevyAllowance
        End Get
        Set(ByVal value As Double)
            mdblApprenticeLevyAllowance = value
        End Set
    End Property

    ' 17/01/25 TALMEVIK-23781
    Public Property BFApprenticeLevyPaid() As Double
        Get
            Return mdblBFApprenticeLevyPaid
        End Get
        Set(ByVal value As Double)
            mdblBFApprenticeLevyPaid = value
        End Set
    End Property

    ' 17/01/25 TALMEVIK-23781
    Public Property ApprenticeLevyBFPeriod() As Long
        Get
            Return mlngApprenticeLevyBFPeriod
        End Get
        Set(ByVal value As Long)
            mlngApprenticeLevyBFPeriod = value
        End Set
    End Property

    Public Property AERedeclarationOfComplianceSubmitted() As Boolean
        Get
            Return mblnAERedeclarationOfComplianceSubmitted
        End Get
        Set(ByVal value As Boolean)
            mblnAERedeclarationOfComplianceSubmitted = value
        End Set
    End Property

    ''' <summary>
    ''' Leaving out ByVal here makes no difference, because VB passes parameters by value by
    ''' default, as the other setters do.
    ''' </summary>
    Public Property InvoiceDiscountAmount() As Double
        Get
            Return mdblInvoiceDiscountAmount
        End Get
        Set(value As Double)
            mdblInvoiceDiscountAmount = value
        End Set
    End Property

    Public Property BasicPlusHolidayInUmbrellaEarnings() As Boolean
        Get
            Return mblnBasicPlusHolidayInUmbrellaEarnings
        End Get
        Set(value As Boolean)
            mblnBasicPlusHolidayInUmbrellaEarnings = value
        End Set
    End Property

    Public Property ApprenticeLevyOverride() As Double
        Get
            Return mdblApprenticeLevyOverride
        End Get
        Set(value As Double)
            mdblApprenticeLevyOverride = value
        End Set
    End Property

    Public Property ApprenticeLevyAllowanceOverride() As Double
        Get
            Return mdblApprenticeLevyAllowanceOverride
        End Get
        Set(value As Double)
            mdblApprenticeLevyAllowanceOverride = value
        End Set
    End Property

    ''' <summary>
    ''' enmInvoiceDateOption, enmInvoiceMethod and enmAutoChaseLevel are Longs that start at 0 and
    ''' take any value. None of the three invoice options changes another.
    ''' </summary>
    Public Property enmInvoiceDateOption() As Long
        Get
            Return mlngenmInvoiceDateOption
        End Get
        Set(value As Long)
            mlngenmInvoiceDateOption = value
        End Set
    End Property

    ''' <summary>
    ''' A String kept as typed, with no length or character check.
    ''' </summary>
    Public Property BACSReference() As String
        Get
            Return mstrBACSReference
        End Get
        Set(value As String)
            mstrBACSReference = value
        End Set
    End Property

    ''' <summary>
    ''' The portal values from here to the end of the class are eight Longs, each 0 until assigned.
    ''' The setters accept any Long, so a number outside a reader's known set reaches that reader
    ''' unchanged.
    ''' </summary>
    Public Property enmPortalSynchronisation() As Long
        Get
            Return mlngenmPortalSynchronisation
        End Get
        Set(ByVal value As Long)
            mlngenmPortalSynchronisation = value
        End Set
    End Property

    ''' <summary>
    ''' Employee portal access and the three release timings below are set one by one. Turning
    ''' access off does not reset any timing value.
    ''' </summary>
    Public Property enmEmployeePortalAccess() As Long
        Get
            Return mlngenmEmployeePortalAccess
        End Get
        Set(ByVal value As Long)
            mlngenmEmployeePortalAccess = value
        End Set
    End Property

    Public Property enmEmployeePayslipReleaseTiming() As Long
        Get
            Return mlngenmEmployeePayslipReleaseTiming
        End Get
        Set(ByVal value As Long)
            mlngenmEmployeePayslipReleaseTiming = value
        End Set
    End Property

    Public Property enmEmployeeP60ReleaseTiming() As Long
        Get
            Return mlngenmEmployeeP60ReleaseTiming
        End Get
        Set(ByVal value As Long)
            mlngenmEmployeeP60ReleaseTiming = value
        End Set
    End Property

    Public Property enmEmployeeP45ReleaseTiming() As Long
        Get
            Return mlngenmEmployeeP45ReleaseTiming
        End Get
        Set(ByVal value As Long)
            mlngenmEmployeeP45ReleaseTiming = value
        End Set
    End Property

    Public Property enmPayslipType() As Long
        Get
            Return mlngenmPayslipType
        End Get
        Set(ByVal value As Long)
            mlngenmPayslipType = value
        End Set
    End Property

    ''' <summary>
    ''' enmCompanyPortalAccess and enmEmployeePortalAccess are separate values. Setting company
    ''' access does not limit or reset employee access, or the other way round.
    ''' </summary>
    Public Property enmCompanyPortalAccess() As Long
        Get
            Return mlngenmCompanyPortalAccess
        End Get
        Set(ByVal value As Long)
            mlngenmCompanyPortalAccess = value
        End Set
    End Property

    '21/02/2025 TALMEVIK-24828
    Public Property enmAllowCompanyToSetRemittancePaid() As Long
        Get
            Return mlngenmAllowCompanyToSetRemittancePaid
        End Get
        Set(ByVal value As Long)
            mlngenmAllowCompanyToSetRemittancePaid = value
        End Set
    End Property
End Class
