' Keeps one company's settings in memory as a flat set of Get/Set property pairs over private
' fields, for other code to fill and read back; the names cover payslips, banking, invoicing,
' email and pension options. A caller assigns a property and a later caller reads the same value
' back. No member calls another, so no call order is required and instances share no state.
' Assigning one clsCompany variable to another shares the same object rather than copying it, and
' the class offers no clone, so a snapshot has to be taken property by property. Option Strict Off
' lets callers pass loosely typed values, which are converted at each call; Option Explicit On
' still requires declared variables, and ADODB is imported for the Stream type behind Logo.
Option Strict Off
Option Explicit On
Imports ADODB

''' <summary>
''' Holds one employer's settings. Every property reads or writes exactly one private field and does
''' nothing else. No setter validates, converts, persists, raises events or touches another field.
''' Rules about allowed values, consistency between fields, or saving belong to the callers. A new
''' instance starts with every Long and Double at 0, every Boolean False, every String Nothing,
''' every Date at Date.MinValue, and Logo Nothing. Under Option Strict Off, values of other types
''' may be passed in; the language converts them at the call, so conversion errors surface in the
''' caller.
''' </summary>
Public Class clsCompany

    Private Const mstr_MODULE_NAME As String = "clsCompany"

    ''' <summary>
    ''' There is one backing field per property, in the same order as the properties below. Long
    ''' here is the .NET 64-bit Int64, so keys and counts hold up to 9,223,372,036,854,775,807.
    ''' Narrowing one into an Integer elsewhere can overflow. Assigning Nothing to a Long, Double,
    ''' Boolean or Date stores that type's default, so a null from the caller looks the same as an
    ''' unset field.
    ''' </summary>
    Private mlngPKCompany As Long
    Private mlngFKBankAccount As Long
    Private mlngFKLUPayFrequency As Long
    Private mlngFKLUBACSFileFormat As Long
    Private mlngFKContact As Long
    Private mlngFKPayslipReport As Long
    Private mstrGLCode As String
    Private mlngGLCodeCompanyLength As Long
    Private mlngGLCodeDivisionLength As Long
    Private mlngGLCodeDepartmentLength As Long
    Private mlngGLCodeLocationLength As Long
    Private mlngGLCodeEventLength As Long
    Private mlngGLCodeCompanyPosition As Long
    Private mlngGLCodeDivisionPosition As Long
    Private mlngGLCodeDepartmentPosition As Long
    Private mlngGLCodeLocationPosition As Long
    Private mlngGLCodeEventPosition As Long
    Private mstrVPCompanyRef As String
    Private mstrCompanyName As String
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrCountry As String
    Private mstrPhoneNumber As String
    Private mstrTaxRef As String
    Private mstrAutoPayRef As String
    Private mstrAutoPayAcNo As String
    Private mstrAutoPayCustomerNumber As String
    Private mblnDepartment As Boolean
    Private mblnDivision As Boolean
    Private mblnLocation As Boolean
    Private mlngViewByDepartment As Long
    Private mlngViewByDivision As Long
    Private mlngViewByLocation As Long
    Private mlngNICMethod As Long
    Private mlngCalculationType As Long
    Private mblnSERelief As Boolean
    Private mblnForenamesOnPayslip As Boolean
    Private mblnDisplayForenames As Boolean
    Private mblnShowPayMethod As Boolean
    Private mblnPrintZeroNetPay As Boolean
    Private mstrEOYPermit As String
    ''' <summary>
    ''' A Double holds binary fractions, so a value such as 0.01 is kept as the nearest
    ''' representable number. A plain store and read returns the same bits, but results built from
    ''' it by arithmetic may not compare equal with = to a literal.
    ''' </summary>
    Private mdblRounding As Double
    Private mlngStaffNoLength As Long
    Private mblnPayPeriodsAccepted As Boolean
    Private mblnClosed As Boolean
    Private mblnLocked As Boolean
    Private mblnTaxCodesUplifted As Boolean
    Private mblnPrintSecurityPayslipBoxes As Boolean
    Private mblnSortByStaffNumber As Boolean
    Private mblnSortByStaffName As Boolean
    Private mblnSortByCurrentTaxPeriod As Boolean
    Private mblnIncludeLeavers As Boolean
    Private mblnAlwaysExpandDisplayTree As Boolean
    Private mlngMigrationToNextTaxYear As Long
    Private mblnSinglePayslipPerPage As Boolean
    Private mblnShowBACSHeader As Boolean
    Private mlngSchemeType As Long
    Private mstrECON As String
    Private mstrECONSuffix As String
    Private mlngECONSchemeType As Long
    ''' <summary>
    ''' The Date fields have no unset state of their own. Until assigned they hold Date.MinValue,
    ''' and in VB a test such as "x = Nothing" is True for exactly that value. A real date equal to
    ''' Date.MinValue therefore reads the same as one never set.
    ''' </summary>
    Private mdtmLockedDate As Date
    Private mstrLockedBy As String
    Private mdtmCreationDate As Date
    Private mdtmModificationDate As Date
    Private mstrBACSDefaultPath As String
    Private mblnShowHolidayPay As Boolean
    Private mblnShowEmployersPension As Boolean
    Private mblnPrintSalutation As Boolean
    Private mblnSuppressTitles As Boolean
    Private mblnShowAddressOnPayrollLabels As Boolean
    Private mblnPayifNoHours As Boolean
    Private mdblHolidayGPPer As Double
    Private mdblGrossPayLimit As Double
    Private mlngTreeViewDisplayOrder As Long
    Private mblnShowHolidayCredits As Boolean
    Private mstrRemittersNarrative As String
    Private mstrBeneficiaryNarrative As String
    Private mblnPageThrowSections As Boolean
    Private mblnSupressSupercededP11 As Boolean
    Private mblnParallelRun As Boolean
    Private mblnBacsReportIncOpenedEmp As Boolean
    Private mdtmGoLiveDate As Date
    Private mlngFKTaxDistrict As Long
    Private mstrCompanyGLCode As String
    Private mblnDisableHolCreditWarning As Boolean
    Private mblnCalcAuditNINetRebate As Boolean
    Private mblnSuppressTitleShading As Boolean
    Private mblnHolCreditsIncStatPayments As Boolean
    Private mstrSenderId As String
    Private mstrAuthenicationValue As String
    Private mstrP14UniqueID As String
    Private mblnEOYAccepted As Boolean
    Private mstrClientNumber As String
    Private mlngCompanyIndex As Long
    Private mlngAverageHoursPeriod As Long
    Private mlngFontSize As Long
    Private mblnShowEeCostIRRem As Boolean
    Private mblnEmployeePayAdvice As Boolean
    Private mlngFKSection As Long
    Private mstrEmailAddress As String
    Private mstrAccountOfficeRef As String
    Private mstrAccountOffice As String
    Private mstrEmailPassword As String
    Private mdtmCessationDate As Date
    Private mblnFBI2Registered As Boolean
    Private mblnCHAPSAdviceIndicator As Boolean
    Private mstrCHAPSPaymentNarrative As String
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
    Private mstrUserDefinedLabel1 As String
    Private mstrUserDefinedLabel2 As String
    Private mstrUserDefinedLabel3 As String
    Private mstrUserDefinedLabel4 As String
    Private mstrUserDefinedLabel5 As String
    Private mlngFKCompanyExtension As Long
    Private mblnWindowedOHPZ1 As Boolean
    Private mstrLogoLocation As String
    ''' <summary>
    ''' Logo starts as Nothing on a new instance, so code must test Logo IsNot Nothing before
    ''' touching Stream members such as Position or Read, or it throws NullReferenceException.
    ''' </summary>
    Private mimgLogo As ADODB.Stream
    Private mstrCoRegNo As String
    Private mstrVATNo As String
    Private mstrAccountNo As String
    Private mblnPrePrintedStationary As Boolean
    Private mblnNonDisclosure As Boolean
    Private mlngNextInvoiceNo As Long
    Private mstrPaymentTerms As String
    Private mstrInvoiceSchedule As String
    Private mstrInvoiceTemplate As String
    Private mlngInvoiceLines As Long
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
    Private mstrInvoiceFolder As String
    Private mstrInvCellCustomerAddress As String
    Private mblnSuppressTreeView As Boolean
    Private mstrSubmissionSerialNo As String
    Private mlngCompanyBacsNo As Long
    Private mblnShowERNI As Boolean
    Private mblnAllowHolAccRelease As Boolean
    Private mstrTemplateRef As String
    Private mlngGALRALIACompanyDatabaseID As Long
    Private mlngBasicPayAdjustment As Long
    Private mblnThreePartP45Stat As Boolean
    Private mlngBacsPaymentType As Long
    Private mblnExcludeOnHold As Boolean
    Private mblnShowErsNIEarnOnCalcAudit As Boolean
    Private mblnPrintBoxesOnMasterMailer As Boolean
    Private mblnBankOfAmericaFormat As Boolean
    Private mstrCMECReference As String
    Private mblnDEOFormat As Boolean
    Private mblnEncryptemail As Boolean
    Private mblnSuppressAddressOPHZ As Boolean
    Private mstrAPACSBACSNumber As String
    Private mstrAutoReportsFolder As String
    Private mblnEmailPayslipToEmp As Boolean
    Private mstrPayFreqMigrated As String
    Private mblnSalaried As Boolean
    Private mlngTargetPK As Long
    Private mblnRTIEnabled As Boolean
    Private mblnBACSTELIP As Boolean
    Private mlngFKRTILog As Long
    Private mblnRTIOnboarded As Boolean
    Private mblnFinalSubmissionSubmitted As Boolean
    Private mblnIrregularPayment As Boolean
    Private mstrNormalHoursWorked As String
    Private mblnHolidayHours As Boolean
    Private mdblHolsAllowance As Double
    Private mlngFKLUPaymentMethod As Long
    Private mdblPayRate As Double
    Private mdblStdHours As Double
    Private mlngFKLUPensionSchemeType As Long
    Private mlngFKLUNICode As Long
    Private mlngFKPensionFund As Long
    Private mstrFaxNumber As String
    Private mstrWebsite As String
    Private mblnHMRCPaymentQuarterly As Boolean
    Private mstrWorkTimes As String
    Private mstrQuarterlyRptText As String
    Private mstrQuartRptModified As String
    Private mstrSignature As String
    Private mblnPayDirect As Boolean
    Private mdblTotalDue As Double
    Private mdblEOYTotalSSPRecovery As Double
    Private mstrFooter As String
    Private mlngFKContactBureau As Long
    Private mblnTotalLinesOnUmbrella As Boolean
    Private mdtmDutyStart As Date
    Private mdtmDBPasingEnd As Date
    Private mlngWeeklyPostponement As Long
    Private mlngTwoWeeklyPostponement As Long
    Private mlngFourWeeklyPostponement As Long
    Private mlngMonthlyPostponement As Long
    Private mlngEASNumberOfParts As Long
    Private mstrEASUniquePartID As String
    Private mdtmEPSInactivityDate As Date
    Private mlngAnnualTaxMonth As Long
    Private mlngHMRCPayment As Long
    Private mblnSplitPAYEScheme As Boolean
    Private mblnOnePageCalcAuditReport As Boolean
    Private mblnForiegnTaxDeduction As Boolean
    Private mlngFKAdditionDeductionForiegnTax As Long
    Private mblnAllowTalmevikToAssessWorkers As Boolean
    Private mlngFKAEPensionSchemeType As Long
    Private mdtmThreeYearAnniversary As Date
    Private mblnStagingAssesmentRun As Boolean
    Private mlngEmploymentAllowance As Long
    Private mstrCOTAXUTR As String
    Private mstrSAUTR As String
    Private mlngFKBankAccountHMRC As Long
    Private mblnUseBankForHMRCREpayments As Boolean
    Private mblnBankAccountDetailsSentToHMRC As Boolean
    Private mdtmEmpAllowSubmissionDate As Date
    Private mblnMicroEmployerTempRelaxation As Boolean
    Private mblnPostponeAssessonStaging As Boolean
    Private mblnPostponeNewEmployees As Boolean
    Private mblnEnableEJPostponement As Boolean
    Private mblnPRPalignedToTaxperiod As Boolean
    Private mblnProRataAgreement As Boolean
    Private mdtmDelayAssessmentDate As Date
    Private mlngWeeklyPostponementNewEmp As Long
    Private mlngTwoWeeklyPostponementNewEmp As Long
    Private mlngFourWeeklyPostponementNewEmp As Long
    Private mlngMonthlyPostponementNewEmp As Long
    Private mlngPostponeAllNewEmps As Long
    Private mlngWeeklyPostponementEJ As Long
    Private mlngTwoWeeklyPostponementEJ As Long
    Private mlngFourWeeklyPostponementEJ As Long
    Private mlngMonthlyPostponementEJ As Long
    Private mlngPostponeAllEJs As Long
    Private mblnDefineOwnPostponementOnStaging As Boolean
    Private mblnWholeMonthPostponementOnNewEmp As Boolean
    Private mblnWholeMonthPostponementOnEJ As Boolean
    Private mlngEffectiveDateOption As Long
    Private mlngEmailDeliveryMethodEnum As Long
    Private mstrEmailSmtpServer As String
    Private mlngEmailSmtpPortNo As Long
    Private mstrEmailLoginName As String
    Private mstrEmailLoginPassword As String
    Private mstrEmailSenderName As String
    Private mdblBFEmpAllowance As Double
    Private mlngEASetAndEPSSubmittedPeriod As Long
    Private mblnEmailSmtpSSL As Boolean
    Private mstrEmailSenderAddress As String
    Private mdtmLastDateOfReportedInactivity As Date
    Private mstrEmailSubject As String
    Private mstrEmailMessage As String
    Private mlngenmPortalStatus As Long
    Private mlngWPKCompany As Long
    Private mlngenmPortalRowStatus As Long
    Private mlngEABroughtForwardPeriod As Long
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
    Private mlngDayOfMonth As Long
    Private mlngenmWeekInMonth As Long
    Private mlngenmDayOfWeek As Long
    Private mstrAutoEnrolmentNotes As String
    Private mdtmNextThreeYearAnniversary As Date
    Private mlngenmPayPeriodPRPType As Long
    Private mstrAutoEnrolmentLetter As String
    Private mstrAutoEnrolmentInsert As String
    Private mstrNonEnrolmentLetter As String
    Private mstrPostponementLetter As String
    Private mdtmLastSyncedWithPensionProvider As Date
    Private mdtmReEnrolmentDate As Date
    Private mstrCompaniesHouseNumber As String
    Private mstrMiraRexLetterCode As String
    Private mblnCompanyAutoEnrolmentSettingsSelected As Boolean
    Private mblnQualifyingEarningsConfigured As Boolean
    Private mlngFKLUInvoiceFrequency As Long
    Private mlngenmInvoiceMethod As Long
    Private mlngInvoiceDueDays As Long
    Private mlngenmAutoChaseLevel As Long
    Private mblnVATApplicable As Boolean
    Private mblnEnableInvoicing As Boolean
    Private mstrInvoicePrefix As String
    Private mstrInvoiceSuffix As String
    Private mlngInvoiceNumberSeed As Long
    Private mlngenmNetToGrossPensionOperation As Long
    Private mstrAccountingReference As String
    Private mlngenmBillingModel As Long
    Private mlngWFKPortalRegistration As Long

    ''' <summary>
    ''' PKCompany stays writable after load. Nothing stops a caller changing it on an instance
    ''' already in use.
    ''' </summary>
    Public Property PKCompany() As Long
        Get
            ' Assigning to the property name inside Get sets the return value, as in a Function.
            ' Reading PKCompany on the right-hand side here would instead call this Get again and
            ' recurse until the stack overflows. Every Get in this class uses this pattern, so
            ' keep the name only on the left of the assignment.
            PKCompany = mlngPKCompany
        End Get
        Set(ByVal vNewValue As Long)
            ' ByVal on a Long copies the number, so later changes to the caller's variable never
            ' reach this field; the same holds for every value-type setter here. The class does
            ' not override Equals, so two instances with the same PKCompany are still different
            ' objects to Is.
            mlngPKCompany = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' 0 is both the default of an unassigned Long and a value a caller can store. This class
    ''' therefore cannot tell "no linked row" from "never loaded". Any Long, including a negative
    ''' one, is kept as given. A DBNull.Value passed in under Option Strict Off throws
    ''' InvalidCastException at the call.
    ''' </summary>
    Public Property FKBankAccount() As Long
        Get
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKBankAccount = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A lookup key stored as a bare Long. Nothing here confirms the number exists in any lookup
    ''' table, so an invalid key surfaces only in the code that resolves it.
    ''' </summary>
    Public Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUPayFrequency = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of BACSDefaultPath, ShowBACSHeader, BacsPaymentType and BankOfAmericaFormat.
    ''' Changing the format key leaves each of those as it was, so a caller switching formats has to
    ''' revise them itself.
    ''' </summary>
    Public Property FKLUBACSFileFormat() As Long
        Get
            FKLUBACSFileFormat = mlngFKLUBACSFileFormat
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUBACSFileFormat = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' FKContact and FKContactBureau are two different keys. Setting one never fills or clears the
    ''' other, and both may hold the same number.
    ''' </summary>
    Public Property FKContact() As Long
        Get
            FKContact = mlngFKContact
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKContact = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of payslip flags such as SinglePayslipPerPage and ForenamesOnPayslip; changing
    ''' the report key resets none of them.
    ''' </summary>
    Public Property FKPayslipReport() As Long
        Get
            FKPayslipReport = mlngFKPayslipReport
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKPayslipReport = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' GLCode and CompanyGLCode are separate fields; setting one leaves the other as it was.
    ''' </summary>
    Public Property GLCode() As String
        Get
            GLCode = mstrGLCode
        End Get
        Set(ByVal vNewValue As String)
            ' Len(GLCode) returns 0 while the field is still Nothing, but GLCode.Length throws
            ' NullReferenceException, so the two ways of measuring it differ before load.
            mstrGLCode = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The five segment lengths and the five segment positions below are independent Longs. Nothing
    ''' here checks that a position plus its length stays within GLCode, that segments do not
    ''' overlap, or that values are not negative. An unset length reads as 0, the same as a segment
    ''' set to zero width.
    ''' </summary>
    Public Property GLCodeCompanyLength() As Long
        Get
            GLCodeCompanyLength = mlngGLCodeCompanyLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeCompanyLength = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' No segment's position is derived from another's length. Storing company length 2 and then
    ''' division length 3 leaves all five position fields at whatever they held, which is 0 on a new
    ''' instance.
    ''' </summary>
    Public Property GLCodeDivisionLength() As Long
        Get
            GLCodeDivisionLength = mlngGLCodeDivisionLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeDivisionLength = vNewValue
        End Set
    End Property

    Public Property GLCodeDepartmentLength() As Long
        Get
            GLCodeDepartmentLength = mlngGLCodeDepartmentLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeDepartmentLength = vNewValue
        End Set
    End Property

    Public Property GLCodeLocationLength() As Long
        Get
            GLCodeLocationLength = mlngGLCodeLocationLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeLocationLength = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The event segment has its own length and position pair like the other four. Leaving both at
    ''' 0 reads the same as a code with no event segment.
    ''' </summary>
    Public Property GLCodeEventLength() As Long
        Get
            GLCodeEventLength = mlngGLCodeEventLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeEventLength = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Positions are stored apart from the lengths. Changing a length never moves any position, so
    ''' code that resizes a segment must update any affected positions itself.
    ''' </summary>
    Public Property GLCodeCompanyPosition() As Long
        Get
            GLCodeCompanyPosition = mlngGLCodeCompanyPosition
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeCompanyPosition = vNewValue
        End Set
    End Property

    Public Property GLCodeDivisionPosition() As Long
        Get
            GLCodeDivisionPosition = mlngGLCodeDivisionPosition
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeDivisionPosition = vNewValue
        End Set
    End Property

    Public Property GLCodeDepartmentPosition() As Long
        Get
            GLCodeDepartmentPosition = mlngGLCodeDepartmentPosition
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeDepartmentPosition = vNewValue
        End Set
    End Property

    Public Property GLCodeLocationPosition() As Long
        Get
            GLCodeLocationPosition = mlngGLCodeLocationPosition
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeLocationPosition = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' On a new instance all five positions are 0, so a caller that reads them before loading sees
    ''' every segment starting at the same place.
    ''' </summary>
    Public Property GLCodeEventPosition() As Long
        Get
            GLCodeEventPosition = mlngGLCodeEventPosition
        End Get
        Set(ByVal vNewValue As Long)
            mlngGLCodeEventPosition = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as text exactly as given. It has no link to CompanyIndex, PKCompany or ClientNumber.
    ''' </summary>
    Public Property VPCompanyRef() As String
        Get
            VPCompanyRef = mstrVPCompanyRef
        End Get
        Set(ByVal vNewValue As String)
            mstrVPCompanyRef = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Strings start as Nothing. VB's &amp; operator treats Nothing as empty text, and "s = """ is
    ''' True for it. Calling an instance member such as Trim or Length on an unassigned value throws
    ''' NullReferenceException.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal vNewValue As String)
            mstrCompanyName = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Address1 to Address4 and Postcode are stored exactly as given. There is no trimming, no case
    ''' change and no length limit. An empty earlier line does not pull later lines up.
    ''' </summary>
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal vNewValue As String)
            mstrAddress1 = vNewValue
        End Set
    End Property

    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal vNewValue As String)
            mstrAddress2 = vNewValue
        End Set
    End Property

    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal vNewValue As String)
            mstrAddress3 = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Only four address lines exist beside Postcode and Country. An address longer than that has
    ''' nowhere to go here and must be folded into one line by the caller.
    ''' </summary>
    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal vNewValue As String)
            mstrAddress4 = vNewValue
        End Set
    End Property

    Public Property Postcode() As String
        Get
            Postcode = mstrPostcode
        End Get
        Set(ByVal vNewValue As String)
            mstrPostcode = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Free text with no code list or check, so "UK" and "United Kingdom" are stored as two
    ''' different values.
    ''' </summary>
    Public Property Country() As String
        Get
            Country = mstrCountry
        End Get
        Set(ByVal vNewValue As String)
            mstrCountry = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Held as a String so leading zeros and spaces survive. A numeric value passed under Option
    ''' Strict Off would be converted to text first, so 01234 written as a number arrives as "1234".
    ''' </summary>
    Public Property PhoneNumber() As String
        Get
            PhoneNumber = mstrPhoneNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrPhoneNumber = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored with whatever separator characters it was given. Nothing here splits it into parts,
    ''' so code needing one component has to parse it.
    ''' </summary>
    Public Property TaxRef() As String
        Get
            TaxRef = mstrTaxRef
        End Get
        Set(ByVal vNewValue As String)
            mstrTaxRef = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The three AutoPay strings are separate fields with no cross-check. An account number may be
    ''' stored without a reference or customer number, and the reverse.
    ''' </summary>
    Public Property AutoPayRef() As String
        Get
            AutoPayRef = mstrAutoPayRef
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoPayRef = vNewValue
        End Set
    End Property

    Public Property AutoPayAcNo() As String
        Get
            AutoPayAcNo = mstrAutoPayAcNo
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoPayAcNo = vNewValue
        End Set
    End Property

    Public Property AutoPayCustomerNumber() As String
        Get
            AutoPayCustomerNumber = mstrAutoPayCustomerNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoPayCustomerNumber = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Department, Division and Location are flags kept apart from ViewByDepartment, ViewByDivision
    ''' and ViewByLocation, which are Longs. Setting a flag never changes the matching ViewBy value,
    ''' and the reverse holds too.
    ''' </summary>
    Public Property Department() As Boolean
        Get
            Department = mblnDepartment
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDepartment = vNewValue
        End Set
    End Property

    Public Property Division() As Boolean
        Get
            Division = mblnDivision
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDivision = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of Department and Division; all three flags may be True at once, or all False.
    ''' </summary>
    Public Property Location() As Boolean
        Get
            Location = mblnLocation
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnLocation = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This is a Long, so under Option Strict Off a Boolean can be assigned to it directly. VB
    ''' converts True to -1, not 1, and False to 0. Code that later tests this value against 1 would
    ''' miss a value written from True.
    ''' </summary>
    Public Property ViewByDepartment() As Long
        Get
            ViewByDepartment = mlngViewByDepartment
        End Get
        Set(ByVal vNewValue As Long)
            mlngViewByDepartment = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept, not only 0 and 1 or -1. Reading it with CBool treats every non-zero value
    ''' as True, so 2 and -1 both count as set.
    ''' </summary>
    Public Property ViewByDivision() As Long
        Get
            ViewByDivision = mlngViewByDivision
        End Get
        Set(ByVal vNewValue As Long)
            mlngViewByDivision = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Comparing this Long with True under Option Strict Off converts True to -1. A stored 1
    ''' therefore tests unequal to True, while a stored -1 tests equal.
    ''' </summary>
    Public Property ViewByLocation() As Long
        Get
            ViewByLocation = mlngViewByLocation
        End Get
        Set(ByVal vNewValue As Long)
            mlngViewByLocation = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A bare Long with no enumeration in this class. Any number, including ones no other code
    ''' recognises, is stored and read back unchanged.
    ''' </summary>
    Public Property NICMethod() As Long
        Get
            NICMethod = mlngNICMethod
        End Get
        Set(ByVal vNewValue As Long)
            mlngNICMethod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from NICMethod; changing one leaves the other as it was.
    ''' </summary>
    Public Property CalculationType() As Long
        Get
            CalculationType = mlngCalculationType
        End Get
        Set(ByVal vNewValue As Long)
            mlngCalculationType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A number assigned here under Option Strict Off becomes True when it is non-zero. So 1, -1
    ''' and 5 all store True, and only 0 stores False.
    ''' </summary>
    Public Property SERelief() As Boolean
        Get
            SERelief = mblnSERelief
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSERelief = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' ForenamesOnPayslip and DisplayForenames are two flags. Nothing keeps them equal, so the
    ''' payslip setting and the display setting can disagree.
    ''' </summary>
    Public Property ForenamesOnPayslip() As Boolean
        Get
            ForenamesOnPayslip = mblnForenamesOnPayslip
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnForenamesOnPayslip = vNewValue
        End Set
    End Property

    Public Property DisplayForenames() As Boolean
        Get
            DisplayForenames = mblnDisplayForenames
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDisplayForenames = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of FKLUPaymentMethod; turning this off does not clear that key.
    ''' </summary>
    Public Property ShowPayMethod() As Boolean
        Get
            ShowPayMethod = mblnShowPayMethod
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowPayMethod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text assigned under Option Strict Off parses "True" and "False" in any letter case, and
    ''' numeric text such as "0" gives False. Other text, such as "Yes", throws InvalidCastException
    ''' at the call.
    ''' </summary>
    Public Property PrintZeroNetPay() As Boolean
        Get
            PrintZeroNetPay = mblnPrintZeroNetPay
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPrintZeroNetPay = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as text and unrelated to EOYAccepted and the EOY status strings; writing a permit
    ''' changes none of them.
    ''' </summary>
    Public Property EOYPermit() As String
        Get
            EOYPermit = mstrEOYPermit
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYPermit = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text passed to a Double property under Option Strict Off is parsed with the current culture.
    ''' Whether a comma or a point is the decimal separator then depends on the machine's regional
    ''' settings.
    ''' </summary>
    Public Property Rounding() As Double
        Get
            Rounding = mdblRounding
        End Get
        Set(ByVal vNewValue As Double)
            ' NaN and the infinities are stored as given. Because NaN = NaN is False, a caller
            ' that stores NaN and compares Rounding with its own copy sees a mismatch.
            mdblRounding = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Double or Decimal passed here is converted implicitly under Option Strict Off. Halves
    ''' round to the nearest even number, so 2.5 is stored as 2 and 3.5 as 4. Numeric text such as
    ''' "6" is parsed. Non-numeric text throws InvalidCastException at the call, not inside this
    ''' class.
    ''' </summary>
    Public Property StaffNoLength() As Long
        Get
            StaffNoLength = mlngStaffNoLength
        End Get
        Set(ByVal vNewValue As Long)
            mlngStaffNoLength = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A single flag with no period number attached; it does not record which period was accepted.
    ''' </summary>
    Public Property PayPeriodsAccepted() As Boolean
        Get
            PayPeriodsAccepted = mblnPayPeriodsAccepted
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPayPeriodsAccepted = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Closed does not make this object read-only; every setter still stores its value whatever
    ''' Closed holds.
    ''' </summary>
    Public Property Closed() As Boolean
        Get
            Closed = mblnClosed
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnClosed = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Locked, LockedDate and LockedBy are three independent fields. Setting Locked to True does
    ''' not stamp LockedDate or LockedBy, and setting it to False does not clear them. All three
    ''' must be written together to stay consistent.
    ''' </summary>
    Public Property Locked() As Boolean
        Get
            Locked = mblnLocked
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnLocked = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Can be switched from True back to False freely. Nothing records when it changed or who
    ''' changed it.
    ''' </summary>
    Public Property TaxCodesUplifted() As Boolean
        Get
            TaxCodesUplifted = mblnTaxCodesUplifted
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnTaxCodesUplifted = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from PrintBoxesOnMasterMailer; each flag is stored on its own.
    ''' </summary>
    Public Property PrintSecurityPayslipBoxes() As Boolean
        Get
            PrintSecurityPayslipBoxes = mblnPrintSecurityPayslipBoxes
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPrintSecurityPayslipBoxes = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' SortByStaffNumber, SortByStaffName and SortByCurrentTaxPeriod are three separate Booleans,
    ''' not one choice. Nothing here stops more than one, or none, of them being True. Code that
    ''' reads them must settle which one wins.
    ''' </summary>
    Public Property SortByStaffNumber() As Boolean
        Get
            SortByStaffNumber = mblnSortByStaffNumber
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSortByStaffNumber = vNewValue
        End Set
    End Property

    Public Property SortByStaffName() As Boolean
        Get
            SortByStaffName = mblnSortByStaffName
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSortByStaffName = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A caller that sets SortByStaffName True after SortByStaffNumber True ends up with both True,
    ''' because no setter clears its siblings.
    ''' </summary>
    Public Property SortByCurrentTaxPeriod() As Boolean
        Get
            SortByCurrentTaxPeriod = mblnSortByCurrentTaxPeriod
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSortByCurrentTaxPeriod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of ExcludeOnHold; both flags may be True at once.
    ''' </summary>
    Public Property IncludeLeavers() As Boolean
        Get
            IncludeLeavers = mblnIncludeLeavers
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnIncludeLeavers = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from SuppressTreeView and TreeViewDisplayOrder. True here alongside
    ''' SuppressTreeView True is accepted as is.
    ''' </summary>
    Public Property AlwaysExpandDisplayTree() As Boolean
        Get
            AlwaysExpandDisplayTree = mblnAlwaysExpandDisplayTree
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAlwaysExpandDisplayTree = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Long, not a Boolean. A Boolean assigned under Option Strict Off arrives as -1 for True,
    ''' and any other number is kept as well.
    ''' </summary>
    Public Property MigrationToNextTaxYear() As Long
        Get
            MigrationToNextTaxYear = mlngMigrationToNextTaxYear
        End Get
        Set(ByVal vNewValue As Long)
            mlngMigrationToNextTaxYear = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from PageThrowSections; setting one does not change the other.
    ''' </summary>
    Public Property SinglePayslipPerPage() As Boolean
        Get
            SinglePayslipPerPage = mblnSinglePayslipPerPage
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSinglePayslipPerPage = vNewValue
        End Set
    End Property

    Public Property ShowBACSHeader() As Boolean
        Get
            ShowBACSHeader = mblnShowBACSHeader
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowBACSHeader = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' SchemeType, ECONSchemeType, FKLUPensionSchemeType and FKAEPensionSchemeType are four
    ''' separate values. Setting one never updates the others.
    ''' </summary>
    Public Property SchemeType() As Long
        Get
            SchemeType = mlngSchemeType
        End Get
        Set(ByVal vNewValue As Long)
            mlngSchemeType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' ECON and ECONSuffix are separate strings. Nothing here joins them or checks that a suffix
    ''' goes with the stored value.
    ''' </summary>
    Public Property ECON() As String
        Get
            ECON = mstrECON
        End Get
        Set(ByVal vNewValue As String)
            mstrECON = vNewValue
        End Set
    End Property

    Public Property ECONSuffix() As String
        Get
            ECONSuffix = mstrECONSuffix
        End Get
        Set(ByVal vNewValue As String)
            mstrECONSuffix = vNewValue
        End Set
    End Property

    Public Property ECONSchemeType() As Long
        Get
            ECONSchemeType = mlngECONSchemeType
        End Get
        Set(ByVal vNewValue As Long)
            mlngECONSchemeType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Date keeps its time of day. Storing Now keeps hours and minutes, so an equality test
    ''' against a date-only value such as Today is False unless the caller strips the time with
    ''' .Date.
    ''' </summary>
    Public Property LockedDate() As Date
        Get
            LockedDate = mdtmLockedDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmLockedDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Free text. Nothing here ties it to a user record or fills it from the environment.
    ''' </summary>
    Public Property LockedBy() As String
        Get
            LockedBy = mstrLockedBy
        End Get
        Set(ByVal vNewValue As String)
            mstrLockedBy = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Neither CreationDate nor ModificationDate is set automatically. A new instance leaves
    ''' CreationDate at Date.MinValue. Changing any other property does not touch ModificationDate.
    ''' Code that saves this object must stamp both itself.
    ''' </summary>
    Public Property CreationDate() As Date
        Get
            CreationDate = mdtmCreationDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmCreationDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Nothing checks that ModificationDate is on or after CreationDate; an earlier modification
    ''' date is accepted.
    ''' </summary>
    Public Property ModificationDate() As Date
        Get
            ModificationDate = mdtmModificationDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmModificationDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as text. Nothing here checks that the folder exists, adds a trailing separator or
    ''' resolves a relative path.
    ''' </summary>
    Public Property BACSDefaultPath() As String
        Get
            BACSDefaultPath = mstrBACSDefaultPath
        End Get
        Set(ByVal vNewValue As String)
            mstrBACSDefaultPath = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of ShowHolidayCredits and HolidayHours; each is stored alone.
    ''' </summary>
    Public Property ShowHolidayPay() As Boolean
        Get
            ShowHolidayPay = mblnShowHolidayPay
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowHolidayPay = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of the pension keys FKPensionFund and FKAEPensionSchemeType; turning it off
    ''' leaves those keys stored.
    ''' </summary>
    Public Property ShowEmployersPension() As Boolean
        Get
            ShowEmployersPension = mblnShowEmployersPension
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowEmployersPension = vNewValue
        End Set
    End Property

    Public Property PrintSalutation() As Boolean
        Get
            PrintSalutation = mblnPrintSalutation
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPrintSalutation = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from SuppressTitleShading. Suppressing titles does not turn on the shading flag,
    ''' nor the reverse.
    ''' </summary>
    Public Property SuppressTitles() As Boolean
        Get
            SuppressTitles = mblnSuppressTitles
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSuppressTitles = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from SuppressAddressOPHZ; the two flags may hold opposite values without complaint.
    ''' </summary>
    Public Property ShowAddressOnPayrollLabels() As Boolean
        Get
            ShowAddressOnPayrollLabels = mblnShowAddressOnPayrollLabels
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowAddressOnPayrollLabels = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of StdHours and NormalHoursWorked; nothing here checks that either holds any
    ''' hours.
    ''' </summary>
    Public Property PayifNoHours() As Boolean
        Get
            PayifNoHours = mblnPayifNoHours
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPayifNoHours = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as a Double with no check on its sign or size. An unset value reads as
    ''' 0.
    ''' </summary>
    Public Property HolidayGPPer() As Double
        Get
            HolidayGPPer = mdblHolidayGPPer
        End Get
        Set(ByVal vNewValue As Double)
            mdblHolidayGPPer = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Double with no sign check. The 0 of a new instance reads the same as a limit explicitly
    ''' set to zero.
    ''' </summary>
    Public Property GrossPayLimit() As Double
        Get
            GrossPayLimit = mdblGrossPayLimit
        End Get
        Set(ByVal vNewValue As Double)
            mdblGrossPayLimit = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is stored, and no list of allowed orderings exists in this class.
    ''' </summary>
    Public Property TreeViewDisplayOrder() As Long
        Get
            TreeViewDisplayOrder = mlngTreeViewDisplayOrder
        End Get
        Set(ByVal vNewValue As Long)
            mlngTreeViewDisplayOrder = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of DisableHolCreditWarning and HolCreditsIncStatPayments; none of the three
    ''' changes another.
    ''' </summary>
    Public Property ShowHolidayCredits() As Boolean
        Get
            ShowHolidayCredits = mblnShowHolidayCredits
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowHolidayCredits = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' RemittersNarrative and BeneficiaryNarrative have no length limit here. Any cut to a file
    ''' format's field width has to happen where the text is written out.
    ''' </summary>
    Public Property RemittersNarrative() As String
        Get
            RemittersNarrative = mstrRemittersNarrative
        End Get
        Set(ByVal vNewValue As String)
            mstrRemittersNarrative = vNewValue
        End Set
    End Property

    Public Property BeneficiaryNarrative() As String
        Get
            BeneficiaryNarrative = mstrBeneficiaryNarrative
        End Get
        Set(ByVal vNewValue As String)
            mstrBeneficiaryNarrative = vNewValue
        End Set
    End Property

    Public Property PageThrowSections() As Boolean
        Get
            PageThrowSections = mblnPageThrowSections
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPageThrowSections = vNewValue
        End Set
    End Property

    Public Property SupressSupercededP11() As Boolean
        Get
            SupressSupercededP11 = mblnSupressSupercededP11
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSupressSupercededP11 = vNewValue
        End Set
    End Property

    Public Property ParallelRun() As Boolean
        Get
            ParallelRun = mblnParallelRun
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnParallelRun = vNewValue
        End Set
    End Property

    Public Property BacsReportIncOpenedEmp() As Boolean
        Get
            BacsReportIncOpenedEmp = mblnBacsReportIncOpenedEmp
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnBacsReportIncOpenedEmp = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text passed to a Date property under Option Strict Off is parsed with the current culture.
    ''' Day and month order therefore follows the machine's regional settings.
    ''' </summary>
    Public Property GoLiveDate() As Date
        Get
            GoLiveDate = mdtmGoLiveDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmGoLiveDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from TaxRef, AccountOffice and AccountOfficeRef; changing the key leaves those
    ''' strings as they were.
    ''' </summary>
    Public Property FKTaxDistrict() As Long
        Get
            FKTaxDistrict = mlngFKTaxDistrict
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKTaxDistrict = vNewValue
        End Set
    End Property

    Public Property CompanyGLCode() As String
        Get
            CompanyGLCode = mstrCompanyGLCode
        End Get
        Set(ByVal vNewValue As String)
            mstrCompanyGLCode = vNewValue
        End Set
    End Property

    Public Property DisableHolCreditWarning() As Boolean
        Get
            DisableHolCreditWarning = mblnDisableHolCreditWarning
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDisableHolCreditWarning = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of ShowErsNIEarnOnCalcAudit and OnePageCalcAuditReport; each flag is stored on
    ''' its own.
    ''' </summary>
    Public Property CalcAuditNINetRebate() As Boolean
        Get
            CalcAuditNINetRebate = mblnCalcAuditNINetRebate
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnCalcAuditNINetRebate = vNewValue
        End Set
    End Property

    Public Property SuppressTitleShading() As Boolean
        Get
            SuppressTitleShading = mblnSuppressTitleShading
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSuppressTitleShading = vNewValue
        End Set
    End Property

    Public Property HolCreditsIncStatPayments() As Boolean
        Get
            HolCreditsIncStatPayments = mblnHolCreditsIncStatPayments
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnHolCreditsIncStatPayments = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The value is stored exactly as given, including any leading or trailing spaces; nothing here
    ''' trims or checks it.
    ''' </summary>
    Public Property SenderId() As String
        Get
            SenderId = mstrSenderId
        End Get
        Set(ByVal vNewValue As String)
            mstrSenderId = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as plain text, separate from SenderId; setting one neither requires nor changes the
    ''' other.
    ''' </summary>
    Public Property AuthenicationValue() As String
        Get
            AuthenicationValue = mstrAuthenicationValue
        End Get
        Set(ByVal vNewValue As String)
            mstrAuthenicationValue = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from EOYP14PartCorreleationID and EASUniquePartID. None of these is generated here,
    ''' so a caller needing a fresh value must create it before assigning.
    ''' </summary>
    Public Property P14UniqueID() As String
        Get
            P14UniqueID = mstrP14UniqueID
        End Get
        Set(ByVal vNewValue As String)
            mstrP14UniqueID = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' EOYAccepted is a Boolean kept apart from the EOY status strings. Writing a status does not
    ''' change this flag, and the reverse holds too.
    ''' </summary>
    Public Property EOYAccepted() As Boolean
        Get
            EOYAccepted = mblnEOYAccepted
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEOYAccepted = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A String, so leading zeros survive. It is unrelated to CompanyIndex and AccountNo.
    ''' </summary>
    Public Property ClientNumber() As String
        Get
            ClientNumber = mstrClientNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrClientNumber = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept. Nothing here keeps index values unique across instances, so two objects
    ''' may carry the same index.
    ''' </summary>
    Public Property CompanyIndex() As Long
        Get
            CompanyIndex = mlngCompanyIndex
        End Get
        Set(ByVal vNewValue As Long)
            mlngCompanyIndex = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept, including 0 and negatives, so code that divides by this value must guard
    ''' against 0 itself.
    ''' </summary>
    Public Property AverageHoursPeriod() As Long
        Get
            AverageHoursPeriod = mlngAverageHoursPeriod
        End Get
        Set(ByVal vNewValue As Long)
            mlngAverageHoursPeriod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Long, so a fractional size passed under Option Strict Off rounds half to even: 8.5 is
    ''' stored as 8 and 9.5 as 10.
    ''' </summary>
    Public Property FontSize() As Long
        Get
            FontSize = mlngFontSize
        End Get
        Set(ByVal vNewValue As Long)
            mlngFontSize = vNewValue
        End Set
    End Property

    Public Property ShowEeCostIRRem() As Boolean
        Get
            ShowEeCostIRRem = mblnShowEeCostIRRem
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowEeCostIRRem = vNewValue
        End Set
    End Property

    Public Property EmployeePayAdvice() As Boolean
        Get
            EmployeePayAdvice = mblnEmployeePayAdvice
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEmployeePayAdvice = vNewValue
        End Set
    End Property

    Public Property FKSection() As Long
        Get
            FKSection = mlngFKSection
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKSection = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from EmailSenderAddress. Nothing copies one into the other or checks that either is
    ''' a well-formed address.
    ''' </summary>
    Public Property EmailAddress() As String
        Get
            EmailAddress = mstrEmailAddress
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailAddress = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' AccountOfficeRef and AccountOffice are two separate strings, and neither is derived from the
    ''' other.
    ''' </summary>
    Public Property AccountOfficeRef() As String
        Get
            AccountOfficeRef = mstrAccountOfficeRef
        End Get
        Set(ByVal vNewValue As String)
            mstrAccountOfficeRef = vNewValue
        End Set
    End Property

    Public Property AccountOffice() As String
        Get
            AccountOffice = mstrAccountOffice
        End Get
        Set(ByVal vNewValue As String)
            mstrAccountOffice = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from EmailLoginPassword; setting one does not update the other, so callers must
    ''' pick the one they mean.
    ''' </summary>
    Public Property EmailPassword() As String
        Get
            EmailPassword = mstrEmailPassword
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailPassword = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Reads as Date.MinValue until assigned. Nothing here checks that it falls after GoLiveDate or
    ''' CreationDate.
    ''' </summary>
    Public Property CessationDate() As Date
        Get
            CessationDate = mdtmCessationDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmCessationDate = vNewValue
        End Set
    End Property

    Public Property FBI2Registered() As Boolean
        Get
            FBI2Registered = mblnFBI2Registered
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnFBI2Registered = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The indicator flag and CHAPSPaymentNarrative are separate, so a narrative can be stored
    ''' while the flag is False.
    ''' </summary>
    Public Property CHAPSAdviceIndicator() As Boolean
        Get
            CHAPSAdviceIndicator = mblnCHAPSAdviceIndicator
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnCHAPSAdviceIndicator = vNewValue
        End Set
    End Property

    Public Property CHAPSPaymentNarrative() As String
        Get
            CHAPSPaymentNarrative = mstrCHAPSPaymentNarrative
        End Get
        Set(ByVal vNewValue As String)
            mstrCHAPSPaymentNarrative = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The whole-return ID, status and error, plus the P35-part and P14-part sets of the same
    ''' three, are nine separate strings. Setting a new correlation ID does not clear the matching
    ''' status or error. An earlier error text therefore stays next to a new ID unless the caller
    ''' resets it.
    ''' </summary>
    Public Property EOYCorreleationID() As String
        Get
            EOYCorreleationID = mstrEOYCorreleationID
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYCorreleationID = vNewValue
        End Set
    End Property

    Public Property EOYStatus() As String
        Get
            EOYStatus = mstrEOYStatus
        End Get
        Set(ByVal vNewValue As String)
            ' Any text is stored. There is no list of allowed status values here, so a misspelled
            ' status is kept as written.
            mstrEOYStatus = vNewValue
        End Set
    End Property

    Public Property EOYP35PartCorreleationID() As String
        Get
            EOYP35PartCorreleationID = mstrEOYP35PartCorreleationID
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP35PartCorreleationID = vNewValue
        End Set
    End Property

    Public Property EOYP35PartStatus() As String
        Get
            EOYP35PartStatus = mstrEOYP35PartStatus
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP35PartStatus = vNewValue
        End Set
    End Property

    Public Property EOYP14PartCorreleationID() As String
        Get
            EOYP14PartCorreleationID = mstrEOYP14PartCorreleationID
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP14PartCorreleationID = vNewValue
        End Set
    End Property

    Public Property EOYP14PartStatus() As String
        Get
            EOYP14PartStatus = mstrEOYP14PartStatus
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP14PartStatus = vNewValue
        End Set
    End Property

    Public Property EOYError() As String
        Get
            EOYError = mstrEOYError
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYError = vNewValue
        End Set
    End Property

    Public Property EOYP35PartError() As String
        Get
            EOYP35PartError = mstrEOYP35PartError
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP35PartError = vNewValue
        End Set
    End Property

    Public Property EOYP14PartError() As String
        Get
            EOYP14PartError = mstrEOYP14PartError
        End Get
        Set(ByVal vNewValue As String)
            mstrEOYP14PartError = vNewValue
        End Set
    End Property

    Public Property YTDIRRem() As Boolean
        Get
            YTDIRRem = mblnYTDIRRem
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnYTDIRRem = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The five labels are separate fields, not a collection. Adding a sixth means adding a field
    ''' and a property in this class.
    ''' </summary>
    Public Property UserDefinedLabel1() As String
        Get
            UserDefinedLabel1 = mstrUserDefinedLabel1
        End Get
        Set(ByVal vNewValue As String)
            mstrUserDefinedLabel1 = vNewValue
        End Set
    End Property

    Public Property UserDefinedLabel2() As String
        Get
            UserDefinedLabel2 = mstrUserDefinedLabel2
        End Get
        Set(ByVal vNewValue As String)
            mstrUserDefinedLabel2 = vNewValue
        End Set
    End Property

    Public Property UserDefinedLabel3() As String
        Get
            UserDefinedLabel3 = mstrUserDefinedLabel3
        End Get
        Set(ByVal vNewValue As String)
            mstrUserDefinedLabel3 = vNewValue
        End Set
    End Property

    Public Property UserDefinedLabel4() As String
        Get
            UserDefinedLabel4 = mstrUserDefinedLabel4
        End Get
        Set(ByVal vNewValue As String)
            mstrUserDefinedLabel4 = vNewValue
        End Set
    End Property

    Public Property UserDefinedLabel5() As String
        Get
            UserDefinedLabel5 = mstrUserDefinedLabel5
        End Get
        Set(ByVal vNewValue As String)
            mstrUserDefinedLabel5 = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Holds the key only; this class has no property for the extension's own values, and 0 until
    ''' set.
    ''' </summary>
    Public Property FKCompanyExtension() As Long
        Get
            FKCompanyExtension = mlngFKCompanyExtension
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKCompanyExtension = vNewValue
        End Set
    End Property

    Public Property WindowedOHPZ1() As Boolean
        Get
            WindowedOHPZ1 = mblnWindowedOHPZ1
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnWindowedOHPZ1 = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' LogoLocation and Logo are separate. Setting the path does not load a stream, and assigning a
    ''' stream does not update the path.
    ''' </summary>
    Public Property LogoLocation() As String
        Get
            LogoLocation = mstrLogoLocation
        End Get
        Set(ByVal vNewValue As String)
            mstrLogoLocation = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Get returns the same ADODB.Stream object that Set received, not a copy of its bytes.
    ''' Position, Type and open state are therefore shared by every holder of the reference. Reading
    ''' the stream to its end in one place leaves Position at the end for the next reader, who must
    ''' reset it before reading again. Closing it through any reference closes it for this object
    ''' too. Replacing Logo, or setting it to Nothing, drops the old reference without closing the
    ''' old stream.
    ''' </summary>
    Public Property Logo() As ADODB.Stream
        Get
            Logo = mimgLogo
        End Get
        Set(ByVal vNewValue As ADODB.Stream)
            mimgLogo = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' CoRegNo and CompaniesHouseNumber are separate strings, and nothing keeps them equal.
    ''' </summary>
    Public Property CoRegNo() As String
        Get
            CoRegNo = mstrCoRegNo
        End Get
        Set(ByVal vNewValue As String)
            mstrCoRegNo = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of VATApplicable; a number can be stored while that flag is False.
    ''' </summary>
    Public Property VATNo() As String
        Get
            VATNo = mstrVATNo
        End Get
        Set(ByVal vNewValue As String)
            mstrVATNo = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from AutoPayAcNo, InvCellAccountNo and AccountingReference; none is copied into
    ''' another.
    ''' </summary>
    Public Property AccountNo() As String
        Get
            AccountNo = mstrAccountNo
        End Get
        Set(ByVal vNewValue As String)
            mstrAccountNo = vNewValue
        End Set
    End Property

    Public Property PrePrintedStationary() As Boolean
        Get
            PrePrintedStationary = mblnPrePrintedStationary
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPrePrintedStationary = vNewValue
        End Set
    End Property

    Public Property NonDisclosure() As Boolean
        Get
            NonDisclosure = mblnNonDisclosure
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnNonDisclosure = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' NextInvoiceNo and InvoiceNumberSeed are separate Longs. Reading NextInvoiceNo does not
    ''' advance it, and changing InvoiceNumberSeed does not reset it. Code that issues an invoice
    ''' number has to read it, use it and write the next value back itself.
    ''' </summary>
    Public Property NextInvoiceNo() As Long
        Get
            NextInvoiceNo = mlngNextInvoiceNo
        End Get
        Set(ByVal vNewValue As Long)
            ' Adding 1 to a stored Int64.MaxValue throws OverflowException in VB unless the
            ' project turns integer overflow checks off. A Double or Decimal beyond the Long range
            ' also throws at the call.
            mlngNextInvoiceNo = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text kept apart from InvoiceDueDays; changing the number of days does not rewrite this
    ''' wording.
    ''' </summary>
    Public Property PaymentTerms() As String
        Get
            PaymentTerms = mstrPaymentTerms
        End Get
        Set(ByVal vNewValue As String)
            mstrPaymentTerms = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text kept apart from FKLUInvoiceFrequency; the two can describe different schedules.
    ''' </summary>
    Public Property InvoiceSchedule() As String
        Get
            InvoiceSchedule = mstrInvoiceSchedule
        End Get
        Set(ByVal vNewValue As String)
            mstrInvoiceSchedule = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as text. Nothing here opens or checks a template at this value, and InvoiceFolder is
    ''' a separate field.
    ''' </summary>
    Public Property InvoiceTemplate() As String
        Get
            InvoiceTemplate = mstrInvoiceTemplate
        End Get
        Set(ByVal vNewValue As String)
            mstrInvoiceTemplate = vNewValue
        End Set
    End Property

    Public Property InvoiceLines() As Long
        Get
            InvoiceLines = mlngInvoiceLines
        End Get
        Set(ByVal vNewValue As Long)
            mlngInvoiceLines = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The InvCell strings are stored unchecked. Nothing tests their format, and nothing prevents
    ''' two of them holding the same text.
    ''' </summary>
    Public Property InvCellEmployeeNo() As String
        Get
            InvCellEmployeeNo = mstrInvCellEmployeeNo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellEmployeeNo = vNewValue
        End Set
    End Property

    Public Property InvCellEmployeeName() As String
        Get
            InvCellEmployeeName = mstrInvCellEmployeeName
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellEmployeeName = vNewValue
        End Set
    End Property

    Public Property InvCellPosition() As String
        Get
            InvCellPosition = mstrInvCellPosition
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellPosition = vNewValue
        End Set
    End Property

    Public Property InvCellDescription() As String
        Get
            InvCellDescription = mstrInvCellDescription
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellDescription = vNewValue
        End Set
    End Property

    Public Property InvCellRate() As String
        Get
            InvCellRate = mstrInvCellRate
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellRate = vNewValue
        End Set
    End Property

    Public Property InvCellHours() As String
        Get
            InvCellHours = mstrInvCellHours
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellHours = vNewValue
        End Set
    End Property

    Public Property InvCellValue() As String
        Get
            InvCellValue = mstrInvCellValue
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellValue = vNewValue
        End Set
    End Property

    Public Property InvCellReference() As String
        Get
            InvCellReference = mstrInvCellReference
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellReference = vNewValue
        End Set
    End Property

    Public Property InvCellCoRegNo() As String
        Get
            InvCellCoRegNo = mstrInvCellCoRegNo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellCoRegNo = vNewValue
        End Set
    End Property

    Public Property InvCellVATNo() As String
        Get
            InvCellVATNo = mstrInvCellVATNo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellVATNo = vNewValue
        End Set
    End Property

    Public Property InvCellInvoiceNo() As String
        Get
            InvCellInvoiceNo = mstrInvCellInvoiceNo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellInvoiceNo = vNewValue
        End Set
    End Property

    Public Property InvCellInvoiceDate() As String
        Get
            InvCellInvoiceDate = mstrInvCellInvoiceDate
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellInvoiceDate = vNewValue
        End Set
    End Property

    Public Property InvCellPONumber() As String
        Get
            InvCellPONumber = mstrInvCellPONumber
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellPONumber = vNewValue
        End Set
    End Property

    Public Property InvCellAccountNo() As String
        Get
            InvCellAccountNo = mstrInvCellAccountNo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellAccountNo = vNewValue
        End Set
    End Property

    Public Property InvCellPaymentTerms() As String
        Get
            InvCellPaymentTerms = mstrInvCellPaymentTerms
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellPaymentTerms = vNewValue
        End Set
    End Property

    Public Property InvCellLogo() As String
        Get
            InvCellLogo = mstrInvCellLogo
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellLogo = vNewValue
        End Set
    End Property

    Public Property InvCellTotalNet() As String
        Get
            InvCellTotalNet = mstrInvCellTotalNet
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellTotalNet = vNewValue
        End Set
    End Property

    Public Property InvCellTotalVAT() As String
        Get
            InvCellTotalVAT = mstrInvCellTotalVAT
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellTotalVAT = vNewValue
        End Set
    End Property

    Public Property InvCellInvoiceTotal() As String
        Get
            InvCellInvoiceTotal = mstrInvCellInvoiceTotal
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellInvoiceTotal = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' InvoiceDetailStartRow and InvoiceLines accept any Long, including 0 and negative values.
    ''' Neither one limits the other.
    ''' </summary>
    Public Property InvoiceDetailStartRow() As Long
        Get
            InvoiceDetailStartRow = mlngInvoiceDetailStartRow
        End Get
        Set(ByVal vNewValue As Long)
            mlngInvoiceDetailStartRow = vNewValue
        End Set
    End Property

    Public Property InvCellInvoiceHeading() As String
        Get
            InvCellInvoiceHeading = mstrInvCellInvoiceHeading
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellInvoiceHeading = vNewValue
        End Set
    End Property

    Public Property InvoiceFolder() As String
        Get
            InvoiceFolder = mstrInvoiceFolder
        End Get
        Set(ByVal vNewValue As String)
            mstrInvoiceFolder = vNewValue
        End Set
    End Property

    Public Property InvCellCustomerAddress() As String
        Get
            InvCellCustomerAddress = mstrInvCellCustomerAddress
        End Get
        Set(ByVal vNewValue As String)
            mstrInvCellCustomerAddress = vNewValue
        End Set
    End Property

    Public Property SuppressTreeView() As Boolean
        Get
            SuppressTreeView = mblnSuppressTreeView
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSuppressTreeView = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This is stored as text, so any leading zeros survive, unlike a value held in a Long
    ''' property.
    ''' </summary>
    Public Property SubmissionSerialNo() As String
        Get
            SubmissionSerialNo = mstrSubmissionSerialNo
        End Get
        Set(ByVal vNewValue As String)
            mstrSubmissionSerialNo = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' CompanyBacsNo is a Long, while APACSBACSNumber is a String, and the two are not linked.
    ''' Numeric text assigned to this Long loses its leading zeros: "012345" is stored as 12345 and
    ''' reads back as 12345.
    ''' </summary>
    Public Property CompanyBacsNo() As Long
        Get
            CompanyBacsNo = mlngCompanyBacsNo
        End Get
        Set(ByVal vNewValue As Long)
            mlngCompanyBacsNo = vNewValue
        End Set
    End Property

    Public Property ShowERNI() As Boolean
        Get
            ShowERNI = mblnShowERNI
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowERNI = vNewValue
        End Set
    End Property

    Public Property AllowHolAccRelease() As Boolean
        Get
            AllowHolAccRelease = mblnAllowHolAccRelease
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAllowHolAccRelease = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Separate from InvoiceTemplate; setting one does not change the other.
    ''' </summary>
    Public Property TemplateRef() As String
        Get
            TemplateRef = mstrTemplateRef
        End Get
        Set(ByVal vNewValue As String)
            mstrTemplateRef = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Another Long key kept on its own and not tied to PKCompany.
    ''' </summary>
    Public Property GALRALIACompanyDatabaseID() As Long
        Get
            GALRALIACompanyDatabaseID = mlngGALRALIACompanyDatabaseID
        End Get
        Set(ByVal vNewValue As Long)
            mlngGALRALIACompanyDatabaseID = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Long, so fractional amounts round half to even on the way in; a Double of 0.5 is stored as
    ''' 0 and 1.5 as 2.
    ''' </summary>
    Public Property BasicPayAdjustment() As Long
        Get
            BasicPayAdjustment = mlngBasicPayAdjustment
        End Get
        Set(ByVal vNewValue As Long)
            mlngBasicPayAdjustment = vNewValue
        End Set
    End Property

    Public Property ThreePartP45Stat() As Boolean
        Get
            ThreePartP45Stat = mblnThreePartP45Stat
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnThreePartP45Stat = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept; nothing here limits it to values a file writer understands.
    ''' </summary>
    Public Property BacsPaymentType() As Long
        Get
            BacsPaymentType = mlngBacsPaymentType
        End Get
        Set(ByVal vNewValue As Long)
            mlngBacsPaymentType = vNewValue
        End Set
    End Property

    Public Property ExcludeOnHold() As Boolean
        Get
            ExcludeOnHold = mblnExcludeOnHold
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnExcludeOnHold = vNewValue
        End Set
    End Property

    Public Property ShowErsNIEarnOnCalcAudit() As Boolean
        Get
            ShowErsNIEarnOnCalcAudit = mblnShowErsNIEarnOnCalcAudit
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnShowErsNIEarnOnCalcAudit = vNewValue
        End Set
    End Property

    Public Property PrintBoxesOnMasterMailer() As Boolean
        Get
            PrintBoxesOnMasterMailer = mblnPrintBoxesOnMasterMailer
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPrintBoxesOnMasterMailer = vNewValue
        End Set
    End Property

    Public Property BankOfAmericaFormat() As Boolean
        Get
            BankOfAmericaFormat = mblnBankOfAmericaFormat
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnBankOfAmericaFormat = vNewValue
        End Set
    End Property

    Public Property CMECReference() As String
        Get
            CMECReference = mstrCMECReference
        End Get
        Set(ByVal vNewValue As String)
            mstrCMECReference = vNewValue
        End Set
    End Property

    Public Property DEOFormat() As Boolean
        Get
            DEOFormat = mblnDEOFormat
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDEOFormat = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A flag only; nothing in this class encrypts anything when it is True.
    ''' </summary>
    Public Property Encryptemail() As Boolean
        Get
            Encryptemail = mblnEncryptemail
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEncryptemail = vNewValue
        End Set
    End Property

    Public Property SuppressAddressOPHZ() As Boolean
        Get
            SuppressAddressOPHZ = mblnSuppressAddressOPHZ
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSuppressAddressOPHZ = vNewValue
        End Set
    End Property

    Public Property APACSBACSNumber() As String
        Get
            APACSBACSNumber = mstrAPACSBACSNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrAPACSBACSNumber = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A text path with no existence check, separate from InvoiceFolder and BACSDefaultPath.
    ''' </summary>
    Public Property AutoReportsFolder() As String
        Get
            AutoReportsFolder = mstrAutoReportsFolder
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoReportsFolder = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of EmailDeliveryMethodEnum and the SMTP settings; True here with no server
    ''' stored is accepted.
    ''' </summary>
    Public Property EmailPayslipToEmp() As Boolean
        Get
            EmailPayslipToEmp = mblnEmailPayslipToEmp
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEmailPayslipToEmp = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A String, not a Boolean or Long, so "0", "False" and an empty string are three distinct
    ''' stored values.
    ''' </summary>
    Public Property PayFreqMigrated() As String
        Get
            PayFreqMigrated = mstrPayFreqMigrated
        End Get
        Set(ByVal vNewValue As String)
            mstrPayFreqMigrated = vNewValue
        End Set
    End Property

    Public Property Salaried() As Boolean
        Get
            Salaried = mblnSalaried
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSalaried = vNewValue
        End Set
    End Property

    Public Property TargetPK() As Long
        Get
            TargetPK = mlngTargetPK
        End Get
        Set(ByVal vNewValue As Long)
            mlngTargetPK = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' RTIEnabled, RTIOnboarded and FinalSubmissionSubmitted are independent flags. Nothing here
    ''' requires one to be True before another may be set.
    ''' </summary>
    Public Property RTIEnabled() As Boolean
        Get
            RTIEnabled = mblnRTIEnabled
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnRTIEnabled = vNewValue
        End Set
    End Property

    Public Property BACSTELIP() As Boolean
        Get
            BACSTELIP = mblnBACSTELIP
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnBACSTELIP = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A key only; the row it points to is not loaded or held by this class.
    ''' </summary>
    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKRTILog = vNewValue
        End Set
    End Property

    Public Property RTIOnboarded() As Boolean
        Get
            RTIOnboarded = mblnRTIOnboarded
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnRTIOnboarded = vNewValue
        End Set
    End Property

    Public Property FinalSubmissionSubmitted() As Boolean
        Get
            FinalSubmissionSubmitted = mblnFinalSubmissionSubmitted
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnFinalSubmissionSubmitted = vNewValue
        End Set
    End Property

    Public Property IrregularPayment() As Boolean
        Get
            IrregularPayment = mblnIrregularPayment
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnIrregularPayment = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This is a String, not a number. Any text is accepted, and no arithmetic can be done on it
    ''' without parsing elsewhere.
    ''' </summary>
    Public Property NormalHoursWorked() As String
        Get
            NormalHoursWorked = mstrNormalHoursWorked
        End Get
        Set(ByVal vNewValue As String)
            mstrNormalHoursWorked = vNewValue
        End Set
    End Property

    Public Property HolidayHours() As Boolean
        Get
            HolidayHours = mblnHolidayHours
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnHolidayHours = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A Double, so adding 0.1 ten times gives 0.9999999999999999 rather than 1. Totals built from
    ''' this value may need rounding before they are compared.
    ''' </summary>
    Public Property HolsAllowance() As Double
        Get
            HolsAllowance = mdblHolsAllowance
        End Get
        Set(ByVal vNewValue As Double)
            mdblHolsAllowance = vNewValue
        End Set
    End Property

    Public Property FKLUPaymentMethod() As Long
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUPaymentMethod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Stored as Double, not Decimal. A Decimal passed in converts to the nearest Double, so a rate
    ''' with many decimal places can change in its last digits.
    ''' </summary>
    Public Property PayRate() As Double
        Get
            PayRate = mdblPayRate
        End Get
        Set(ByVal vNewValue As Double)
            mdblPayRate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of NormalHoursWorked, which is text; StdHours can hold 37.5 while
    ''' NormalHoursWorked holds "40".
    ''' </summary>
    Public Property StdHours() As Double
        Get
            StdHours = mdblStdHours
        End Get
        Set(ByVal vNewValue As Double)
            mdblStdHours = vNewValue
        End Set
    End Property

    Public Property FKLUPensionSchemeType() As Long
        Get
            FKLUPensionSchemeType = mlngFKLUPensionSchemeType
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUPensionSchemeType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from NICMethod; neither value constrains the other.
    ''' </summary>
    Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUNICode = vNewValue
        End Set
    End Property

    Public Property FKPensionFund() As Long
        Get
            FKPensionFund = mlngFKPensionFund
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKPensionFund = vNewValue
        End Set
    End Property

    Public Property FaxNumber() As String
        Get
            FaxNumber = mstrFaxNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrFaxNumber = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Plain text. Nothing here parses it as a Uri or adds a scheme.
    ''' </summary>
    Public Property Website() As String
        Get
            Website = mstrWebsite
        End Get
        Set(ByVal vNewValue As String)
            mstrWebsite = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of HMRCPayment, which is a Long; setting this flag does not change that number.
    ''' </summary>
    Public Property HMRCPaymentQuarterly() As Boolean
        Get
            HMRCPaymentQuarterly = mblnHMRCPaymentQuarterly
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnHMRCPaymentQuarterly = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Free text; nothing here parses it into times.
    ''' </summary>
    Public Property WorkTimes() As String
        Get
            WorkTimes = mstrWorkTimes
        End Get
        Set(ByVal vNewValue As String)
            mstrWorkTimes = vNewValue
        End Set
    End Property

    Public Property QuarterlyRptText() As String
        Get
            QuarterlyRptText = mstrQuarterlyRptText
        End Get
        Set(ByVal vNewValue As String)
            mstrQuarterlyRptText = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This holds text, not a Date, and nothing here parses it. Comparing two values compares
    ''' characters, not points in time.
    ''' </summary>
    Public Property QuartRptModified() As String
        Get
            QuartRptModified = mstrQuartRptModified
        End Get
        Set(ByVal vNewValue As String)
            mstrQuartRptModified = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Text only, with no relation to Footer or to the email message fields.
    ''' </summary>
    Public Property Signature() As String
        Get
            Signature = mstrSignature
        End Get
        Set(ByVal vNewValue As String)
            mstrSignature = vNewValue
        End Set
    End Property

    Public Property PayDirect() As Boolean
        Get
            PayDirect = mblnPayDirect
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPayDirect = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' TotalDue and EOYTotalSSPRecovery are plain Doubles with no link to each other. An unset
    ''' value reads as 0.
    ''' </summary>
    Public Property TotalDue() As Double
        Get
            TotalDue = mdblTotalDue
        End Get
        Set(ByVal vNewValue As Double)
            mdblTotalDue = vNewValue
        End Set
    End Property

    Public Property EOYTotalSSPRecovery() As Double
        Get
            EOYTotalSSPRecovery = mdblEOYTotalSSPRecovery
        End Get
        Set(ByVal vNewValue As Double)
            mdblEOYTotalSSPRecovery = vNewValue
        End Set
    End Property

    Public Property Footer() As String
        Get
            Footer = mstrFooter
        End Get
        Set(ByVal vNewValue As String)
            mstrFooter = vNewValue
        End Set
    End Property

    Public Property FKContactBureau() As Long
        Get
            FKContactBureau = mlngFKContactBureau
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKContactBureau = vNewValue
        End Set
    End Property

    Public Property TotalLinesOnUmbrella() As Boolean
        Get
            TotalLinesOnUmbrella = mblnTotalLinesOnUmbrella
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnTotalLinesOnUmbrella = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' DutyStart and DBPasingEnd are separate Dates. Nothing checks that the end falls after the
    ''' start, and both read as Date.MinValue until assigned.
    ''' </summary>
    Public Property DutyStart() As Date
        Get
            DutyStart = mdtmDutyStart
        End Get
        Set(ByVal vNewValue As Date)
            mdtmDutyStart = vNewValue
        End Set
    End Property

    Public Property DBPasingEnd() As Date
        Get
            DBPasingEnd = mdtmDBPasingEnd
        End Get
        Set(ByVal vNewValue As Date)
            mdtmDBPasingEnd = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The postponement counts come in three sets of four, one count per pay frequency. The sets
    ''' are the plain names, the NewEmp names and the EJ names. Each count is its own Long, and
    ''' setting one frequency never fills the others. 0 is both the default and a storable count.
    ''' The switches PostponeAssessonStaging, PostponeNewEmployees and EnableEJPostponement are
    ''' separate fields, so a count can be non-zero while its switch is False.
    ''' </summary>
    Public Property WeeklyPostponement() As Long
        Get
            WeeklyPostponement = mlngWeeklyPostponement
        End Get
        Set(ByVal vNewValue As Long)
            mlngWeeklyPostponement = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A negative count is stored as given; nothing clamps it to 0 or caps it.
    ''' </summary>
    Public Property TwoWeeklyPostponement() As Long
        Get
            TwoWeeklyPostponement = mlngTwoWeeklyPostponement
        End Get
        Set(ByVal vNewValue As Long)
            mlngTwoWeeklyPostponement = vNewValue
        End Set
    End Property

    Public Property FourWeeklyPostponement() As Long
        Get
            FourWeeklyPostponement = mlngFourWeeklyPostponement
        End Get
        Set(ByVal vNewValue As Long)
            mlngFourWeeklyPostponement = vNewValue
        End Set
    End Property

    Public Property MonthlyPostponement() As Long
        Get
            MonthlyPostponement = mlngMonthlyPostponement
        End Get
        Set(ByVal vNewValue As Long)
            mlngMonthlyPostponement = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' EASNumberOfParts and EASUniquePartID are not linked. Any Long is kept as the count,
    ''' including 0.
    ''' </summary>
    Public Property EASNumberOfParts() As Long
        Get
            EASNumberOfParts = mlngEASNumberOfParts
        End Get
        Set(ByVal vNewValue As Long)
            mlngEASNumberOfParts = vNewValue
        End Set
    End Property

    Public Property EASUniquePartID() As String
        Get
            EASUniquePartID = mstrEASUniquePartID
        End Get
        Set(ByVal vNewValue As String)
            mstrEASUniquePartID = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' EPSInactivityDate and LastDateOfReportedInactivity are independent Dates. Each reads as
    ''' Date.MinValue until assigned.
    ''' </summary>
    Public Property EPSInactivityDate() As Date
        Get
            EPSInactivityDate = mdtmEPSInactivityDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmEPSInactivityDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept here, including 0 and negative values; no range is applied.
    ''' </summary>
    Public Property AnnualTaxMonth() As Long
        Get
            AnnualTaxMonth = mlngAnnualTaxMonth
        End Get
        Set(ByVal vNewValue As Long)
            mlngAnnualTaxMonth = vNewValue
        End Set
    End Property

    Public Property HMRCPayment() As Long
        Get
            HMRCPayment = mlngHMRCPayment
        End Get
        Set(ByVal vNewValue As Long)
            mlngHMRCPayment = vNewValue
        End Set
    End Property

    Public Property SplitPAYEScheme() As Boolean
        Get
            SplitPAYEScheme = mblnSplitPAYEScheme
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnSplitPAYEScheme = vNewValue
        End Set
    End Property

    Public Property OnePageCalcAuditReport() As Boolean
        Get
            OnePageCalcAuditReport = mblnOnePageCalcAuditReport
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnOnePageCalcAuditReport = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The flag and FKAdditionDeductionForiegnTax are separate. The key can be non-zero while the
    ''' flag is False, and the reverse.
    ''' </summary>
    Public Property ForiegnTaxDeduction() As Boolean
        Get
            ForiegnTaxDeduction = mblnForiegnTaxDeduction
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnForiegnTaxDeduction = vNewValue
        End Set
    End Property

    Public Property FKAdditionDeductionForiegnTax() As Long
        Get
            FKAdditionDeductionForiegnTax = mlngFKAdditionDeductionForiegnTax
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKAdditionDeductionForiegnTax = vNewValue
        End Set
    End Property

    Public Property AllowTalmevikToAssessWorkers() As Boolean
        Get
            AllowTalmevikToAssessWorkers = mblnAllowTalmevikToAssessWorkers
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAllowTalmevikToAssessWorkers = vNewValue
        End Set
    End Property

    Public Property FKAEPensionSchemeType() As Long
        Get
            FKAEPensionSchemeType = mlngFKAEPensionSchemeType
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKAEPensionSchemeType = vNewValue
        End Set
    End Property

    Public Property ThreeYearAnniversary() As Date
        Get
            ThreeYearAnniversary = mdtmThreeYearAnniversary
        End Get
        Set(ByVal vNewValue As Date)
            mdtmThreeYearAnniversary = vNewValue
        End Set
    End Property

    Public Property StagingAssesmentRun() As Boolean
        Get
            StagingAssesmentRun = mblnStagingAssesmentRun
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnStagingAssesmentRun = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' EmploymentAllowance is a Long, while BFEmpAllowance is a Double. A fractional amount written
    ''' here is rounded half to even on the way in: 1.5 is stored as 2, and 2.5 is also stored as 2.
    ''' </summary>
    Public Property EmploymentAllowance() As Long
        Get
            EmploymentAllowance = mlngEmploymentAllowance
        End Get
        Set(ByVal vNewValue As Long)
            mlngEmploymentAllowance = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' COTAXUTR and SAUTR are separate strings; a caller may fill either, both or neither.
    ''' </summary>
    Public Property COTAXUTR() As String
        Get
            COTAXUTR = mstrCOTAXUTR
        End Get
        Set(ByVal vNewValue As String)
            mstrCOTAXUTR = vNewValue
        End Set
    End Property

    Public Property SAUTR() As String
        Get
            SAUTR = mstrSAUTR
        End Get
        Set(ByVal vNewValue As String)
            mstrSAUTR = vNewValue
        End Set
    End Property

    Public Property FKBankAccountHMRC() As Long
        Get
            FKBankAccountHMRC = mlngFKBankAccountHMRC
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKBankAccountHMRC = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' FKBankAccountHMRC is kept apart from FKBankAccount, and this flag does not copy one key into
    ''' the other. Each must be set on its own.
    ''' </summary>
    Public Property UseBankForHMRCREpayments() As Boolean
        Get
            UseBankForHMRCREpayments = mblnUseBankForHMRCREpayments
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnUseBankForHMRCREpayments = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A flag with no date. Nothing records when the details were sent, or resets it when
    ''' FKBankAccountHMRC changes.
    ''' </summary>
    Public Property BankAccountDetailsSentToHMRC() As Boolean
        Get
            BankAccountDetailsSentToHMRC = mblnBankAccountDetailsSentToHMRC
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnBankAccountDetailsSentToHMRC = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of EmploymentAllowance and BFEmpAllowance; changing either amount does not
    ''' update this date.
    ''' </summary>
    Public Property EmpAllowSubmissionDate() As Date
        Get
            EmpAllowSubmissionDate = mdtmEmpAllowSubmissionDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmEmpAllowSubmissionDate = vNewValue
        End Set
    End Property

    Public Property MicroEmployerTempRelaxation() As Boolean
        Get
            MicroEmployerTempRelaxation = mblnMicroEmployerTempRelaxation
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnMicroEmployerTempRelaxation = vNewValue
        End Set
    End Property

    Public Property PostponeAssessonStaging() As Boolean
        Get
            PostponeAssessonStaging = mblnPostponeAssessonStaging
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPostponeAssessonStaging = vNewValue
        End Set
    End Property

    Public Property PostponeNewEmployees() As Boolean
        Get
            PostponeNewEmployees = mblnPostponeNewEmployees
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPostponeNewEmployees = vNewValue
        End Set
    End Property

    Public Property EnableEJPostponement() As Boolean
        Get
            EnableEJPostponement = mblnEnableEJPostponement
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEnableEJPostponement = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Independent of enmPayPeriodPRPType; both are stored as given.
    ''' </summary>
    Public Property PRPalignedToTaxperiod() As Boolean
        Get
            PRPalignedToTaxperiod = mblnPRPalignedToTaxperiod
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnPRPalignedToTaxperiod = vNewValue
        End Set
    End Property

    Public Property ProRataAgreement() As Boolean
        Get
            ProRataAgreement = mblnProRataAgreement
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnProRataAgreement = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Reads as Date.MinValue until set. Nothing here compares it with ThreeYearAnniversary or any
    ''' other date.
    ''' </summary>
    Public Property DelayAssessmentDate() As Date
        Get
            DelayAssessmentDate = mdtmDelayAssessmentDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmDelayAssessmentDate = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The NewEmp counts are not defaulted from the plain counts: a new instance has both sets at
    ''' 0, and storing 3 in MonthlyPostponement leaves MonthlyPostponementNewEmp at 0.
    ''' </summary>
    Public Property WeeklyPostponementNewEmp() As Long
        Get
            WeeklyPostponementNewEmp = mlngWeeklyPostponementNewEmp
        End Get
        Set(ByVal vNewValue As Long)
            mlngWeeklyPostponementNewEmp = vNewValue
        End Set
    End Property

    Public Property TwoWeeklyPostponementNewEmp() As Long
        Get
            TwoWeeklyPostponementNewEmp = mlngTwoWeeklyPostponementNewEmp
        End Get
        Set(ByVal vNewValue As Long)
            mlngTwoWeeklyPostponementNewEmp = vNewValue
        End Set
    End Property

    Public Property FourWeeklyPostponementNewEmp() As Long
        Get
            FourWeeklyPostponementNewEmp = mlngFourWeeklyPostponementNewEmp
        End Get
        Set(ByVal vNewValue As Long)
            mlngFourWeeklyPostponementNewEmp = vNewValue
        End Set
    End Property

    Public Property MonthlyPostponementNewEmp() As Long
        Get
            MonthlyPostponementNewEmp = mlngMonthlyPostponementNewEmp
        End Get
        Set(ByVal vNewValue As Long)
            mlngMonthlyPostponementNewEmp = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This is a Long, not a Boolean. A Boolean assigned under Option Strict Off is stored as -1
    ''' for True and 0 for False, as with PostponeAllEJs.
    ''' </summary>
    Public Property PostponeAllNewEmps() As Long
        Get
            PostponeAllNewEmps = mlngPostponeAllNewEmps
        End Get
        Set(ByVal vNewValue As Long)
            mlngPostponeAllNewEmps = vNewValue
        End Set
    End Property

    Public Property WeeklyPostponementEJ() As Long
        Get
            WeeklyPostponementEJ = mlngWeeklyPostponementEJ
        End Get
        Set(ByVal vNewValue As Long)
            mlngWeeklyPostponementEJ = vNewValue
        End Set
    End Property

    Public Property TwoWeeklyPostponementEJ() As Long
        Get
            TwoWeeklyPostponementEJ = mlngTwoWeeklyPostponementEJ
        End Get
        Set(ByVal vNewValue As Long)
            mlngTwoWeeklyPostponementEJ = vNewValue
        End Set
    End Property

    Public Property FourWeeklyPostponementEJ() As Long
        Get
            FourWeeklyPostponementEJ = mlngFourWeeklyPostponementEJ
        End Get
        Set(ByVal vNewValue As Long)
            mlngFourWeeklyPostponementEJ = vNewValue
        End Set
    End Property

    Public Property MonthlyPostponementEJ() As Long
        Get
            MonthlyPostponementEJ = mlngMonthlyPostponementEJ
        End Get
        Set(ByVal vNewValue As Long)
            mlngMonthlyPostponementEJ = vNewValue
        End Set
    End Property

    Public Property PostponeAllEJs() As Long
        Get
            PostponeAllEJs = mlngPostponeAllEJs
        End Get
        Set(ByVal vNewValue As Long)
            mlngPostponeAllEJs = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A flag separate from PostponeAssessonStaging; True here does not force that switch on.
    ''' </summary>
    Public Property DefineOwnPostponementOnStaging() As Boolean
        Get
            DefineOwnPostponementOnStaging = mblnDefineOwnPostponementOnStaging
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnDefineOwnPostponementOnStaging = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The whole-month flags are separate from the postponement counts above. Setting one of these
    ''' flags changes no count.
    ''' </summary>
    Public Property WholeMonthPostponementOnNewEmp() As Boolean
        Get
            WholeMonthPostponementOnNewEmp = mblnWholeMonthPostponementOnNewEmp
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnWholeMonthPostponementOnNewEmp = vNewValue
        End Set
    End Property

    Public Property WholeMonthPostponementOnEJ() As Boolean
        Get
            WholeMonthPostponementOnEJ = mblnWholeMonthPostponementOnEJ
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnWholeMonthPostponementOnEJ = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A bare Long; nothing here lists its allowed values.
    ''' </summary>
    Public Property EffectiveDateOption() As Long
        Get
            EffectiveDateOption = mlngEffectiveDateOption
        End Get
        Set(ByVal vNewValue As Long)
            mlngEffectiveDateOption = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This is typed as Long rather than as an Enum, as are the enm properties. An Enum member can
    ''' be assigned directly. Reading the value back into an Enum needs a conversion. A number with
    ''' no matching member is kept as is rather than rejected.
    ''' </summary>
    Public Property EmailDeliveryMethodEnum() As Long
        Get
            EmailDeliveryMethodEnum = mlngEmailDeliveryMethodEnum
        End Get
        Set(ByVal vNewValue As Long)
            mlngEmailDeliveryMethodEnum = vNewValue
        End Set
    End Property

    Public Property EmailSmtpServer() As String
        Get
            ' Stored as text. Nothing resolves the host or checks it together with
            ' EmailSmtpPortNo.
            EmailSmtpServer = mstrEmailSmtpServer
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailSmtpServer = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' An unset port reads as 0. No check against the 0 to 65535 TCP port range happens here.
    ''' </summary>
    Public Property EmailSmtpPortNo() As Long
        Get
            EmailSmtpPortNo = mlngEmailSmtpPortNo
        End Get
        Set(ByVal vNewValue As Long)
            mlngEmailSmtpPortNo = vNewValue
        End Set
    End Property

    Public Property EmailLoginName() As String
        Get
            EmailLoginName = mstrEmailLoginName
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailLoginName = vNewValue
        End Set
    End Property

    Public Property EmailLoginPassword() As String
        Get
            EmailLoginPassword = mstrEmailLoginPassword
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailLoginPassword = vNewValue
        End Set
    End Property

    Public Property EmailSenderName() As String
        Get
            EmailSenderName = mstrEmailSenderName
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailSenderName = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Storing 1.5 here keeps 1.5, whereas the same value written to EmploymentAllowance is stored
    ''' as 2.
    ''' </summary>
    Public Property BFEmpAllowance() As Double
        Get
            BFEmpAllowance = mdblBFEmpAllowance
        End Get
        Set(ByVal vNewValue As Double)
            mdblBFEmpAllowance = vNewValue
        End Set
    End Property

    Public Property EASetAndEPSSubmittedPeriod() As Long
        Get
            EASetAndEPSSubmittedPeriod = mlngEASetAndEPSSubmittedPeriod
        End Get
        Set(ByVal vNewValue As Long)
            mlngEASetAndEPSSubmittedPeriod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' A flag only. It is not checked against EmailSmtpPortNo, so any port can pair with either
    ''' value.
    ''' </summary>
    Public Property EmailSmtpSSL() As Boolean
        Get
            EmailSmtpSSL = mblnEmailSmtpSSL
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEmailSmtpSSL = vNewValue
        End Set
    End Property

    Public Property EmailSenderAddress() As String
        Get
            EmailSenderAddress = mstrEmailSenderAddress
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailSenderAddress = vNewValue
        End Set
    End Property

    Public Property LastDateOfReportedInactivity() As Date
        Get
            LastDateOfReportedInactivity = mdtmLastDateOfReportedInactivity
        End Get
        Set(ByVal vNewValue As Date)
            mdtmLastDateOfReportedInactivity = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' EmailSubject and EmailMessage are separate from CompanyEmailSubject and CompanyEmailMessage.
    ''' Setting one pair leaves the other as it was, and all four start as Nothing.
    ''' </summary>
    Public Property EmailSubject() As String
        Get
            EmailSubject = mstrEmailSubject
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailSubject = vNewValue
        End Set
    End Property

    Public Property EmailMessage() As String
        Get
            EmailMessage = mstrEmailMessage
        End Get
        Set(ByVal vNewValue As String)
            mstrEmailMessage = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Held as a Long like the other enm properties, and kept apart from enmPortalRowStatus.
    ''' </summary>
    Public Property enmPortalStatus() As Long
        Get
            enmPortalStatus = mlngenmPortalStatus
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmPortalStatus = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' WPKCompany is kept apart from PKCompany, TargetPK and CompanyIndex. Setting any one of them
    ''' never updates the others.
    ''' </summary>
    Public Property WPKCompany() As Long
        Get
            WPKCompany = mlngWPKCompany
        End Get
        Set(ByVal vNewValue As Long)
            mlngWPKCompany = vNewValue
        End Set
    End Property

    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmPortalRowStatus = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept. It is separate from EASetAndEPSSubmittedPeriod, and neither is checked
    ''' against the other.
    ''' </summary>
    Public Property EABroughtForwardPeriod() As Long
        Get
            EABroughtForwardPeriod = mlngEABroughtForwardPeriod
        End Get
        Set(ByVal vNewValue As Long)
            mlngEABroughtForwardPeriod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The four AE progress flags are independent; nothing requires an earlier step to be True
    ''' before a later flag is set.
    ''' </summary>
    Public Property AEActionPlanCreated() As Boolean
        Get
            AEActionPlanCreated = mblnAEActionPlanCreated
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAEActionPlanCreated = vNewValue
        End Set
    End Property

    Public Property AECostAnalysisProduced() As Boolean
        Get
            AECostAnalysisProduced = mblnAECostAnalysisProduced
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAECostAnalysisProduced = vNewValue
        End Set
    End Property

    Public Property AEEmployerDataVerified() As Boolean
        Get
            AEEmployerDataVerified = mblnAEEmployerDataVerified
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAEEmployerDataVerified = vNewValue
        End Set
    End Property

    Public Property AEDeclarationOfComplianceSubmitted() As Boolean
        Get
            AEDeclarationOfComplianceSubmitted = mblnAEDeclarationOfComplianceSubmitted
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnAEDeclarationOfComplianceSubmitted = vNewValue
        End Set
    End Property

    Public Property TalmevikToSubmitAEComms() As Boolean
        Get
            TalmevikToSubmitAEComms = mblnTalmevikToSubmitAEComms
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnTalmevikToSubmitAEComms = vNewValue
        End Set
    End Property

    Public Property TalmevikToProduceAELetters() As Boolean
        Get
            TalmevikToProduceAELetters = mblnTalmevikToProduceAELetters
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnTalmevikToProduceAELetters = vNewValue
        End Set
    End Property

    Public Property CompanyEmailSubject() As String
        Get
            CompanyEmailSubject = mstrCompanyEmailSubject
        End Get
        Set(ByVal vNewValue As String)
            mstrCompanyEmailSubject = vNewValue
        End Set
    End Property

    Public Property CompanyEmailMessage() As String
        Get
            CompanyEmailMessage = mstrCompanyEmailMessage
        End Get
        Set(ByVal vNewValue As String)
            mstrCompanyEmailMessage = vNewValue
        End Set
    End Property

    Public Property NestRetrieveCurrentSetupDetails() As Boolean
        Get
            NestRetrieveCurrentSetupDetails = mblnNestRetrieveCurrentSetupDetails
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnNestRetrieveCurrentSetupDetails = vNewValue
        End Set
    End Property

    Public Property enmMonthlyPayslipDateSetting() As Long
        Get
            enmMonthlyPayslipDateSetting = mlngenmMonthlyPayslipDateSetting
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmMonthlyPayslipDateSetting = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long is kept here, including 0, negative values and values above 31. enmWeekInMonth and
    ''' enmDayOfWeek sit beside it. Nothing here decides which of them applies under
    ''' enmMonthlyPayslipDateSetting.
    ''' </summary>
    Public Property DayOfMonth() As Long
        Get
            DayOfMonth = mlngDayOfMonth
        End Get
        Set(ByVal vNewValue As Long)
            mlngDayOfMonth = vNewValue
        End Set
    End Property

    Public Property enmWeekInMonth() As Long
        Get
            enmWeekInMonth = mlngenmWeekInMonth
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmWeekInMonth = vNewValue
        End Set
    End Property

    Public Property enmDayOfWeek() As Long
        Get
            enmDayOfWeek = mlngenmDayOfWeek
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmDayOfWeek = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Free text with no length limit here.
    ''' </summary>
    Public Property AutoEnrolmentNotes() As String
        Get
            AutoEnrolmentNotes = mstrAutoEnrolmentNotes
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoEnrolmentNotes = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' ThreeYearAnniversary, NextThreeYearAnniversary and ReEnrolmentDate are stored separately.
    ''' None is derived from another here, so moving one leaves the others unchanged.
    ''' </summary>
    Public Property NextThreeYearAnniversary() As Date
        Get
            NextThreeYearAnniversary = mdtmNextThreeYearAnniversary
        End Get
        Set(ByVal vNewValue As Date)
            mdtmNextThreeYearAnniversary = vNewValue
        End Set
    End Property

    Public Property enmPayPeriodPRPType() As Long
        Get
            enmPayPeriodPRPType = mlngenmPayPeriodPRPType
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmPayPeriodPRPType = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' The four letter strings are independent. Nothing here checks that any of them names an
    ''' existing template or file.
    ''' </summary>
    Public Property AutoEnrolmentLetter() As String
        Get
            AutoEnrolmentLetter = mstrAutoEnrolmentLetter
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoEnrolmentLetter = vNewValue
        End Set
    End Property

    Public Property AutoEnrolmentInsert() As String
        Get
            AutoEnrolmentInsert = mstrAutoEnrolmentInsert
        End Get
        Set(ByVal vNewValue As String)
            mstrAutoEnrolmentInsert = vNewValue
        End Set
    End Property

    Public Property NonEnrolmentLetter() As String
        Get
            NonEnrolmentLetter = mstrNonEnrolmentLetter
        End Get
        Set(ByVal vNewValue As String)
            mstrNonEnrolmentLetter = vNewValue
        End Set
    End Property

    Public Property PostponementLetter() As String
        Get
            PostponementLetter = mstrPostponementLetter
        End Get
        Set(ByVal vNewValue As String)
            mstrPostponementLetter = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Not updated by this class; whatever performs a sync must write it.
    ''' </summary>
    Public Property LastSyncedWithPensionProvider() As Date
        Get
            LastSyncedWithPensionProvider = mdtmLastSyncedWithPensionProvider
        End Get
        Set(ByVal vNewValue As Date)
            mdtmLastSyncedWithPensionProvider = vNewValue
        End Set
    End Property

    Public Property ReEnrolmentDate() As Date
        Get
            ReEnrolmentDate = mdtmReEnrolmentDate
        End Get
        Set(ByVal vNewValue As Date)
            mdtmReEnrolmentDate = vNewValue
        End Set
    End Property

    Public Property CompaniesHouseNumber() As String
        Get
            CompaniesHouseNumber = mstrCompaniesHouseNumber
        End Get
        Set(ByVal vNewValue As String)
            mstrCompaniesHouseNumber = vNewValue
        End Set
    End Property

    Public Property MiraRexLetterCode() As String
        Get
            MiraRexLetterCode = mstrMiraRexLetterCode
        End Get
        Set(ByVal vNewValue As String)
            mstrMiraRexLetterCode = vNewValue
        End Set
    End Property

    Public Property CompanyAutoEnrolmentSettingsSelected() As Boolean
        Get
            CompanyAutoEnrolmentSettingsSelected = mblnCompanyAutoEnrolmentSettingsSelected
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnCompanyAutoEnrolmentSettingsSelected = vNewValue
        End Set
    End Property

    Public Property QualifyingEarningsConfigured() As Boolean
        Get
            QualifyingEarningsConfigured = mblnQualifyingEarningsConfigured
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnQualifyingEarningsConfigured = vNewValue
        End Set
    End Property

    Public Property FKLUInvoiceFrequency() As Long
        Get
            FKLUInvoiceFrequency = mlngFKLUInvoiceFrequency
        End Get
        Set(ByVal vNewValue As Long)
            mlngFKLUInvoiceFrequency = vNewValue
        End Set
    End Property

    Public Property enmInvoiceMethod() As Long
        Get
            enmInvoiceMethod = mlngenmInvoiceMethod
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmInvoiceMethod = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Long, including 0 and negatives. Adding a negative value to an invoice date with AddDays
    ''' gives a due date before the invoice date, and 0 gives the same day.
    ''' </summary>
    Public Property InvoiceDueDays() As Long
        Get
            InvoiceDueDays = mlngInvoiceDueDays
        End Get
        Set(ByVal vNewValue As Long)
            mlngInvoiceDueDays = vNewValue
        End Set
    End Property

    Public Property enmAutoChaseLevel() As Long
        Get
            enmAutoChaseLevel = mlngenmAutoChaseLevel
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmAutoChaseLevel = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' VATApplicable and EnableInvoicing are independent flags. Nothing here prevents VATApplicable
    ''' being True while invoicing is off.
    ''' </summary>
    Public Property VATApplicable() As Boolean
        Get
            VATApplicable = mblnVATApplicable
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnVATApplicable = vNewValue
        End Set
    End Property

    Public Property EnableInvoicing() As Boolean
        Get
            EnableInvoicing = mblnEnableInvoicing
        End Get
        Set(ByVal vNewValue As Boolean)
            mblnEnableInvoicing = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' InvoicePrefix and InvoiceSuffix both start as Nothing. Joining them with &amp; to the number
    ''' 42 while both are unset gives "42". Calling a String method on either before assignment
    ''' throws NullReferenceException.
    ''' </summary>
    Public Property InvoicePrefix() As String
        Get
            InvoicePrefix = mstrInvoicePrefix
        End Get
        Set(ByVal vNewValue As String)
            mstrInvoicePrefix = vNewValue
        End Set
    End Property

    Public Property InvoiceSuffix() As String
        Get
            InvoiceSuffix = mstrInvoiceSuffix
        End Get
        Set(ByVal vNewValue As String)
            mstrInvoiceSuffix = vNewValue
        End Set
    End Property

    Public Property InvoiceNumberSeed() As Long
        Get
            InvoiceNumberSeed = mlngInvoiceNumberSeed
        End Get
        Set(ByVal vNewValue As Long)
            mlngInvoiceNumberSeed = vNewValue
        End Set
    End Property

    Public Property enmNetToGrossPensionOperation() As Long
        Get
            enmNetToGrossPensionOperation = mlngenmNetToGrossPensionOperation
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmNetToGrossPensionOperation = vNewValue
        End Set
    End Property

    Public Property AccountingReference() As String
        Get
            AccountingReference = mstrAccountingReference
        End Get
        Set(ByVal vNewValue As String)
            mstrAccountingReference = vNewValue
        End Set
    End Property

    Public Property enmBillingModel() As Long
        Get
            enmBillingModel = mlngenmBillingModel
        End Get
        Set(ByVal vNewValue As Long)
            mlngenmBillingModel = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Another Long key with the usual 0 default, kept apart from WPKCompany.
    ''' </summary>
    Public Property WFKPortalRegistration() As Long
        Get
            WFKPortalRegistration = mlngWFKPortalRegistration
        End Get
        Set(ByVal vNewValue As Long)
            mlngWFKPortalRegistration = vNewValue
        End Set
    End Property

End Class
