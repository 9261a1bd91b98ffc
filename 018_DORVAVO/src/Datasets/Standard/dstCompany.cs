/*
 * Declares the typed company table nested inside the dstCompany DataSet. It holds one private
 * DataColumn field for each company setting and exposes the first group of those columns through
 * read-only properties. A new table is named tblCompany and set up through InitClass between
 * BeginInit and EndInit. A table rebuilt from serialized data calls InitVars after the base class
 * has restored it, and a table built from another DataTable copies only that table's name, case
 * rule, locale, namespace, prefix and minimum capacity. Warning 1591, the C# warning for public
 * members without XML comments, is turned off here and restored after the namespace closes.
 */
#pragma warning disable 1591

namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyDataTable : global::System.Data.TypedTableBase<tblCompanyRow> {
            
            /// <summary>
            /// Holds the DataColumn object for lngPKCompany. Like the other column fields, it is
            /// private and read only through its matching Column property, which hands back exactly
            /// this reference. So whatever value an initialization path stored here is what every
            /// caller sees, and null is what they see before anything has been stored.
            /// </summary>
            private global::System.Data.DataColumn columnlngPKCompany;
            
            /// <summary>
            /// Column field for lngFKBankAccount, returned unchanged by lngFKBankAccountColumn. The
            /// class keeps no other reference to this column, so this field is the only link
            /// between the typed accessor and the table's column collection.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKBankAccount;
            
            /// <summary>
            /// Column field for lngFKLUPayFrequency, returned by lngFKLUPayFrequencyColumn. Nothing
            /// in this class checks its value against any other column.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            
            /// <summary>
            /// Column field for lngFKLUBACSFileFormat, read back through
            /// lngFKLUBACSFileFormatColumn. It has no setter path other than direct assignment
            /// inside this class, because the field is private.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKLUBACSFileFormat;
            
            /// <summary>
            /// Column field for lngFKContact, exposed through lngFKContactColumn.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKContact;
            
            /// <summary>
            /// Column field for lngFKPayslipReport, exposed through lngFKPayslipReportColumn.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKPayslipReport;
            
            /// <summary>
            /// Column field for strGLCode, exposed through strGLCodeColumn. The length and position
            /// columns declared next are separate columns, and no code in this class relates them
            /// to this one.
            /// </summary>
            private global::System.Data.DataColumn columnstrGLCode;
            
            /// <summary>
            /// First of five length columns: Company, Division, Department, Location and Event, in
            /// that order. Each has a position counterpart further down with the same middle word,
            /// for example lngGLCodeCompanyLength and lngGLCodeCompanyPosition. The pairing exists
            /// only in the names, because this class stores them as unrelated fields.
            /// </summary>
            private global::System.Data.DataColumn columnlngGLCodeCompanyLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentLength;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationLength;
            
            private global::System.Data.DataColumn columnlngGLCodeEventLength;
            
            /// <summary>
            /// First of the five position columns, declared in the same Company, Division,
            /// Department, Location, Event order as the length columns above. Each has its own
            /// property, from lngGLCodeCompanyPositionColumn to lngGLCodeEventPositionColumn.
            /// </summary>
            private global::System.Data.DataColumn columnlngGLCodeCompanyPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeEventPosition;
            
            /// <summary>
            /// Column field for strVPCompanyRef, returned by strVPCompanyRefColumn.
            /// </summary>
            private global::System.Data.DataColumn columnstrVPCompanyRef;
            
            /// <summary>
            /// Column field for strCompanyName, returned by strCompanyNameColumn.
            /// </summary>
            private global::System.Data.DataColumn columnstrCompanyName;
            
            /// <summary>
            /// strAddress1 to strAddress4 are four separate columns rather than one collection.
            /// Each has its own field and its own accessor property further down. Code that handles
            /// all address lines must name each of the four columns.
            /// </summary>
            private global::System.Data.DataColumn columnstrAddress1;
            
            private global::System.Data.DataColumn columnstrAddress2;
            
            private global::System.Data.DataColumn columnstrAddress3;

            private global::System.Data.DataColumn columnstrAddress4;

            /// <summary>
            /// Column field for strPostcode. It is declared after the four address columns and has
            /// no accessor property in this class, so it can only be reached from inside the class.
            /// </summary>
            private global::System.Data.DataColumn columnstrPostcode;

            private global::System.Data.DataColumn columnstrCountry;

            private global::System.Data.DataColumn columnstrPhoneNumber;

            private global::System.Data.DataColumn columnstrTaxRef;

            private global::System.Data.DataColumn columnstrAutoPayRef;

            private global::System.Data.DataColumn columnstrAutoPayAcNo;

            private global::System.Data.DataColumn columnstrAutoPayCustomerNumber;

            /// <summary>
            /// First of three flag columns, blnDepartment, blnDivision and blnLocation. They sit
            /// beside three lngViewBy columns with the same last word, and again the link is by
            /// name only.
            /// </summary>
            private global::System.Data.DataColumn columnblnDepartment;

            private global::System.Data.DataColumn columnblnDivision;

            private global::System.Data.DataColumn columnblnLocation;

            private global::System.Data.DataColumn columnlngViewByDepartment;

            private global::System.Data.DataColumn columnlngViewByDivision;

            private global::System.Data.DataColumn columnlngViewByLocation;

            /// <summary>
            /// Column fields from here onward have no accessor properties in this class. Only the
            /// fields from lngPKCompany through strAddress4 are exposed, so anything declared here
            /// is reachable only through the table's Columns collection or from inside the class.
            /// </summary>
            private global::System.Data.DataColumn columnlngNICMethod;

            private global::System.Data.DataColumn columnlngCalculationType;

            private global::System.Data.DataColumn columnblnSERelief;

            private global::System.Data.DataColumn columnblnForenamesOnPayslip;

            private global::System.Data.DataColumn columnblnDisplayForenames;

            private global::System.Data.DataColumn columnblnShowPayMethod;

            private global::System.Data.DataColumn columnblnPrintZeroNetPay;

            private global::System.Data.DataColumn columnstrEOYPermit;

            /// <summary>
            /// Column field for dblRounding. Nothing in this class constrains its value.
            /// </summary>
            private global::System.Data.DataColumn columndblRounding;

            private global::System.Data.DataColumn columnlngStaffNoLength;

            private global::System.Data.DataColumn columnblnPayPeriodsAccepted;

            private global::System.Data.DataColumn columnblnClosed;

            private global::System.Data.DataColumn columnblnLocked;

            private global::System.Data.DataColumn columnblnTaxCodesUplifted;

            private global::System.Data.DataColumn columnblnPrintSecurityPayslipBoxes;

            private global::System.Data.DataColumn columnblnSortByStaffNumber;

            private global::System.Data.DataColumn columnblnSortByStaffName;

            private global::System.Data.DataColumn columnblnSortByCurrentTaxPeriod;

            private global::System.Data.DataColumn columnblnIncludeLeavers;

            private global::System.Data.DataColumn columnblnAlwaysExpandDisplayTree;

            private global::System.Data.DataColumn columnlngMigrationToNextTaxYear;

            private global::System.Data.DataColumn columnblnSinglePayslipPerPage;

            private global::System.Data.DataColumn columnblnShowBACSHeader;

            private global::System.Data.DataColumn columnlngSchemeType;

            private global::System.Data.DataColumn columnstrECON;

            private global::System.Data.DataColumn columnstrECONSuffix;

            private global::System.Data.DataColumn columnlngECONSchemeType;

            /// <summary>
            /// Column field for dtmLockedDate. It is declared next to strLockedBy and blnLocked,
            /// but this class keeps no rule that ties the three together.
            /// </summary>
            private global::System.Data.DataColumn columndtmLockedDate;

            private global::System.Data.DataColumn columnstrLockedBy;

            private global::System.Data.DataColumn columndtmCreationDate;

            private global::System.Data.DataColumn columndtmModificationDate;

            private global::System.Data.DataColumn columnstrBACSDefaultPath;

            private global::System.Data.DataColumn columnblnShowHolidayPay;

            private global::System.Data.DataColumn columnblnShowEmployersPension;

            private global::System.Data.DataColumn columnblnPrintSalutation;

            private global::System.Data.DataColumn columnblnSuppressTitles;

            private global::System.Data.DataColumn columnblnShowAddressOnPayrollLabels;

            private global::System.Data.DataColumn columnblnPayifNoHours;

            private global::System.Data.DataColumn columndblHolidayGPPer;

            private global::System.Data.DataColumn columndblGrossPayLimit;

            private global::System.Data.DataColumn columnlngTreeViewDisplayOrder;

            private global::System.Data.DataColumn columnblnShowHolidayCredits;

            private global::System.Data.DataColumn columnstrRemittersNarrative;

            private global::System.Data.DataColumn columnstrBeneficiaryNarrative;

            private global::System.Data.DataColumn columnblnPageThrowSections;

            private global::System.Data.DataColumn columnblnSupressSupercededP11;

            private global::System.Data.DataColumn columnblnParallelRun;

            private global::System.Data.DataColumn columnblnBacsReportIncOpenedEmp;

            private global::System.Data.DataColumn columndtmGoLiveDate;

            private global::System.Data.DataColumn columnlngFKTaxDistrict;

            private global::System.Data.DataColumn columnstrCompanyGLCode;

            private global::System.Data.DataColumn columnblnDisableHolCreditWarning;

            private global::System.Data.DataColumn columnblnCalcAuditNINetRebate;

            private global::System.Data.DataColumn columnblnSuppressTitleShading;

            private global::System.Data.DataColumn columnblnHolCreditsIncStatPayments;

            private global::System.Data.DataColumn columnstrSenderId;

            /// <summary>
            /// Column field for strAuthenicationValue. The spelling is the one the code uses, and
            /// any lookup by name must match it exactly.
            /// </summary>
            private global::System.Data.DataColumn columnstrAuthenicationValue;

            private global::System.Data.DataColumn columnstrP14UniqueID;

            private global::System.Data.DataColumn columnblnEOYAccepted;

            private global::System.Data.DataColumn columnstrClientNumber;

            private global::System.Data.DataColumn columnlngCompanyIndex;

            private global::System.Data.DataColumn columnlngAverageHoursPeriod;

            private global::System.Data.DataColumn columnlngFontSize;

            private global::System.Data.DataColumn columnblnShowEeCostIRRem;

            private global::System.Data.DataColumn columnblnEmployeePayAdvice;

            private global::System.Data.DataColumn columnlngFKSection;

            private global::System.Data.DataColumn columnstrEmailAddress;

            private global::System.Data.DataColumn columnstrAccountOfficeRef;

            private global::System.Data.DataColumn columnstrAccountOffice;

            private global::System.Data.DataColumn columnstrEmailPassword;

            private global::System.Data.DataColumn columndtmCessationDate;

            private global::System.Data.DataColumn columnblnFBI2Registered;

            private global::System.Data.DataColumn columnblnCHAPSAdviceIndicator;

            private global::System.Data.DataColumn columnstrCHAPSPaymentNarrative;

            /// <summary>
            /// Start of a run of nine columns whose names mix Correleation, Status and Error with
            /// the EOY, EOYP35Part and EOYP14Part prefixes. The misspelling Correleation is the
            /// actual field and column name, so searches and name lookups must use it as written.
            /// </summary>
            private global::System.Data.DataColumn columnstrEOYCorreleationID;

            private global::System.Data.DataColumn columnstrEOYStatus;

            private global::System.Data.DataColumn columnstrEOYP35PartCorreleationID;

            private global::System.Data.DataColumn columnstrEOYP35PartStatus;

            private global::System.Data.DataColumn columnstrEOYP14PartCorreleationID;

            private global::System.Data.DataColumn columnstrEOYP14PartStatus;

            private global::System.Data.DataColumn columnstrEOYError;

            private global::System.Data.DataColumn columnstrEOYP35PartError;

            private global::System.Data.DataColumn columnstrEOYP14PartError;

            private global::System.Data.DataColumn columnblnYTDIRRem;

            /// <summary>
            /// strUserDefinedLabel1 to strUserDefinedLabel5 are five numbered but independent
            /// columns, each with its own field.
            /// </summary>
            private global::System.Data.DataColumn columnstrUserDefinedLabel1;

            private global::System.Data.DataColumn columnstrUserDefinedLabel2;

            private global::System.Data.DataColumn columnstrUserDefinedLabel3;

            private global::System.Data.DataColumn columnstrUserDefinedLabel4;

            private global::System.Data.DataColumn columnstrUserDefinedLabel5;

            private global::System.Data.DataColumn columnlngFKCompanyExtension;

            private global::System.Data.DataColumn columnblnWindowedOHPZ1;

            private global::System.Data.DataColumn columnstrLogoLocation;

            /// <summary>
            /// Column field for imgLogo. It sits beside strLogoLocation, and this class does not
            /// tie the two together.
            /// </summary>
            private global::System.Data.DataColumn columnimgLogo;

            private global::System.Data.DataColumn columnstrCoRegNo;

            private global::System.Data.DataColumn columnstrVATNo;

            private global::System.Data.DataColumn columnstrAccountNo;

            private global::System.Data.DataColumn columnblnPrePrintedStationary;

            private global::System.Data.DataColumn columnblnNonDisclosure;

            private global::System.Data.DataColumn columnlngNextInvoiceNo;

            private global::System.Data.DataColumn columnstrPaymentTerms;

            private global::System.Data.DataColumn columnstrInvoiceSchedule;

            private global::System.Data.DataColumn columnstrInvoiceTemplate;

            private global::System.Data.DataColumn columnlngInvoiceLines;

            /// <summary>
            /// Start of a long run of strInvCell columns, one per named cell from
            /// strInvCellEmployeeNo to strInvCellCustomerAddress. Each is an independent field.
            /// lngInvoiceDetailStartRow and lngInvoiceLines are mixed into the same area.
            /// </summary>
            private global::System.Data.DataColumn columnstrInvCellEmployeeNo;

            private global::System.Data.DataColumn columnstrInvCellEmployeeName;

            private global::System.Data.DataColumn columnstrInvCellPosition;

            private global::System.Data.DataColumn columnstrInvCellDescription;

            private global::System.Data.DataColumn columnstrInvCellRate;

            private global::System.Data.DataColumn columnstrInvCellHours;

            private global::System.Data.DataColumn columnstrInvCellValue;

            private global::System.Data.DataColumn columnstrInvCellReference;

            private global::System.Data.DataColumn columnstrInvCellCoRegNo;

            private global::System.Data.DataColumn columnstrInvCellVATNo;

            private global::System.Data.DataColumn columnstrInvCellInvoiceNo;

            private global::System.Data.DataColumn columnstrInvCellInvoiceDate;

            private global::System.Data.DataColumn columnstrInvCellPONumber;

            private global::System.Data.DataColumn columnstrInvCellAccountNo;

            private global::System.Data.DataColumn columnstrInvCellPaymentTerms;

            private global::System.Data.DataColumn columnstrInvCellLogo;

            private global::System.Data.DataColumn columnstrInvCellTotalNet;

            private global::System.Data.DataColumn columnstrInvCellTotalVAT;

            private global::System.Data.DataColumn columnstrInvCellInvoiceTotal;

            private global::System.Data.DataColumn columnlngInvoiceDetailStartRow;

            private global::System.Data.DataColumn columnstrInvCellInvoiceHeading;

            private global::System.Data.DataColumn columnstrInvoiceFolder;

            private global::System.Data.DataColumn columnstrInvCellCustomerAddress;

            private global::System.Data.DataColumn columnblnSuppressTreeView;

            private global::System.Data.DataColumn columnstrSubmissionSerialNo;

            private global::System.Data.DataColumn columnlngCompanyBacsNo;

            private global::System.Data.DataColumn columnblnShowERNI;

            private global::System.Data.DataColumn columnblnAllowHolAccRelease;

            private global::System.Data.DataColumn columnstrTemplateRef;

            private global::System.Data.DataColumn columnlngGALRALIACompanyDatabaseID;

            private global::System.Data.DataColumn columnlngBasicPayAdjustment;

            private global::System.Data.DataColumn columnblnThreePartP45Stat;

            private global::System.Data.DataColumn columnlngBacsPaymentType;

            private global::System.Data.DataColumn columnblnExcludeOnHold;

            private global::System.Data.DataColumn columnblnShowErsNIEarnOnCalcAudit;

            private global::System.Data.DataColumn columnblnPrintBoxesOnMasterMailer;

            private global::System.Data.DataColumn columnblnBankOfAmericaFormat;

            private global::System.Data.DataColumn columnstrCMECReference;

            private global::System.Data.DataColumn columnblnDEOFormat;

            private global::System.Data.DataColumn columnblnEncryptemail;

            private global::System.Data.DataColumn columnblnSuppressAddressOPHZ;

            private global::System.Data.DataColumn columnstrAPACSBACSNumber;

            private global::System.Data.DataColumn columnstrAutoReportsFolder;

            private global::System.Data.DataColumn columnblnEmailPayslipToEmp;

            private global::System.Data.DataColumn columnstrPayFreqMigrated;

            private global::System.Data.DataColumn columnblnSalaried;

            /// <summary>
            /// Column field for lngTargetPK. It is separate from lngPKCompany and is not exposed
            /// through a property.
            /// </summary>
            private global::System.Data.DataColumn columnlngTargetPK;

            private global::System.Data.DataColumn columnblnRTIEnabled;

            private global::System.Data.DataColumn columnblnBACSTELIP;

            private global::System.Data.DataColumn columnlngFKRTILog;

            private global::System.Data.DataColumn columnblnRTIOnboarded;

            private global::System.Data.DataColumn columnblnFinalSubmissionSubmitted;

            private global::System.Data.DataColumn columnblnIrregularPayment;

            private global::System.Data.DataColumn columnstrNormalHoursWorked;

            private global::System.Data.DataColumn columnblnHolidayHours;

            private global::System.Data.DataColumn columndblHolsAllowance;

            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;

            private global::System.Data.DataColumn columndblPayRate;

            private global::System.Data.DataColumn columndblStdHours;

            private global::System.Data.DataColumn columnlngFKLUPensionSchemeType;

            private global::System.Data.DataColumn columnlngFKLUNICode;

            private global::System.Data.DataColumn columnlngFKPensionFund;

            private global::System.Data.DataColumn columnstrFaxNumber;

            private global::System.Data.DataColumn columnstrWebsite;

            private global::System.Data.DataColumn columnblnHMRCPaymentQuarterly;

            private global::System.Data.DataColumn columnstrWorkTimes;

            private global::System.Data.DataColumn columnstrQuarterlyRptText;

            private global::System.Data.DataColumn columnstrQuartRptModified;

            private global::System.Data.DataColumn columnstrSignature;

            private global::System.Data.DataColumn columnblnPayDirect;

            private global::System.Data.DataColumn columndblTotalDue;

            private global::System.Data.DataColumn columndblEOYTotalSSPRecovery;

            private global::System.Data.DataColumn columnstrFooter;

            private global::System.Data.DataColumn columnlngFKContactBureau;

            private global::System.Data.DataColumn columnblnTotalLinesOnUmbrella;

            private global::System.Data.DataColumn columndtmDutyStart;

            private global::System.Data.DataColumn columndtmDBPasingEnd;

            /// <summary>
            /// First of four postponement columns for weekly, two-weekly, four-weekly and monthly
            /// frequencies. The same four-frequency pattern repeats twice below, once with the
            /// NewEmp suffix and once with the EJ suffix, each group followed by a PostponeAll
            /// column.
            /// </summary>
            private global::System.Data.DataColumn columnlngWeeklyPostponement;

            private global::System.Data.DataColumn columnlngTwoWeeklyPostponement;

            private global::System.Data.DataColumn columnlngFourWeeklyPostponement;

            private global::System.Data.DataColumn columnlngMonthlyPostponement;

            private global::System.Data.DataColumn columnlngEASNumberOfParts;

            private global::System.Data.DataColumn columnstrEASUniquePartID;

            private global::System.Data.DataColumn columndtmEPSInactivityDate;

            private global::System.Data.DataColumn columnlngAnnualTaxMonth;

            private global::System.Data.DataColumn columnlngHMRCPayment;

            private global::System.Data.DataColumn columnblnSplitPAYEScheme;

            private global::System.Data.DataColumn columnblnOnePageCalcAuditReport;

            private global::System.Data.DataColumn columnblnForiegnTaxDeduction;

            private global::System.Data.DataColumn columnlngFKAdditionDeductionForiegnTax;

            private global::System.Data.DataColumn columnblnAllowTalmevikToAssessWorkers;

            private global::System.Data.DataColumn columnlngFKAEPensionSchemeType;

            private global::System.Data.DataColumn columndtmThreeYearAnniversary;

            private global::System.Data.DataColumn columnblnStagingAssesmentRun;

            private global::System.Data.DataColumn columnlngEmploymentAllowance;

            private global::System.Data.DataColumn columnstrCOTAXUTR;

            private global::System.Data.DataColumn columnstrSAUTR;

            private global::System.Data.DataColumn columnlngFKBankAccountHMRC;

            private global::System.Data.DataColumn columnblnUseBankForHMRCREpayments;

            private global::System.Data.DataColumn columnblnBankAccountDetailsSentToHMRC;

            private global::System.Data.DataColumn columndtmEmpAllowSubmissionDate;

            private global::System.Data.DataColumn columnblnMicroEmployerTempRelaxation;

            private global::System.Data.DataColumn columnblnPostponeAssessonStaging;

            private global::System.Data.DataColumn columnblnPostponeNewEmployees;

            private global::System.Data.DataColumn columnblnEnableEJPostponement;

            private global::System.Data.DataColumn columnblnPRPalignedToTaxperiod;

            private global::System.Data.DataColumn columnblnProRataAgreement;

            private global::System.Data.DataColumn columndtmDelayAssessmentDate;

            /// <summary>
            /// NewEmp group of the four-frequency postponement columns, closed by
            /// lngPostponeAllNewEmps.
            /// </summary>
            private global::System.Data.DataColumn columnlngWeeklyPostponementNewEmp;

            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementNewEmp;

            private global::System.Data.DataColumn columnlngFourWeeklyPostponementNewEmp;

            private global::System.Data.DataColumn columnlngMonthlyPostponementNewEmp;

            private global::System.Data.DataColumn columnlngPostponeAllNewEmps;

            /// <summary>
            /// EJ group of the four-frequency postponement columns, closed by lngPostponeAllEJs.
            /// </summary>
            private global::System.Data.DataColumn columnlngWeeklyPostponementEJ;

            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementEJ;

            private global::System.Data.DataColumn columnlngFourWeeklyPostponementEJ;

            private global::System.Data.DataColumn columnlngMonthlyPostponementEJ;

            private global::System.Data.DataColumn columnlngPostponeAllEJs;

            private global::System.Data.DataColumn columnblnDefineOwnPostponementOnStaging;

            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnNewEmp;

            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnEJ;

            private global::System.Data.DataColumn columnlngEffectiveDateOption;

            /// <summary>
            /// Start of the email settings columns: delivery method, SMTP server, port, login name
            /// and password, and sender name. blnEmailSmtpSSL and strEmailSenderAddress follow a
            /// few fields later rather than next to these.
            /// </summary>
            private global::System.Data.DataColumn columnlngEmailDeliveryMethodEnum;

            private global::System.Data.DataColumn columnstrEmailSmtpServer;

            private global::System.Data.DataColumn columnlngEmailSmtpPortNo;

            private global::System.Data.DataColumn columnstrEmailLoginName;

            private global::System.Data.DataColumn columnstrEmailLoginPassword;

            private global::System.Data.DataColumn columnstrEmailSenderName;

            private global::System.Data.DataColumn columndblBFEmpAllowance;

            private global::System.Data.DataColumn columnlngEASetAndEPSSubmittedPeriod;

            private global::System.Data.DataColumn columnblnEmailSmtpSSL;

            private global::System.Data.DataColumn columnstrEmailSenderAddress;

            private global::System.Data.DataColumn columndtmLastDateOfReportedInactivity;

            private global::System.Data.DataColumn columnstrEmailSubject;

            private global::System.Data.DataColumn columnstrEmailMessage;

            /// <summary>
            /// The lngenm prefix used from here onward runs through to
            /// lngenmAllowCompanyToSetRemittancePaid. It is part of each field name as written, and
            /// nothing in this class checks the values stored in these columns.
            /// </summary>
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            private global::System.Data.DataColumn columnlngWPKCompany;

            private global::System.Data.DataColumn columnlngenmPortalRowStatus;

            private global::System.Data.DataColumn columnlngEABroughtForwardPeriod;

            private global::System.Data.DataColumn columnblnAEActionPlanCreated;

            private global::System.Data.DataColumn columnblnAECostAnalysisProduced;

            private global::System.Data.DataColumn columnblnAEEmployerDataVerified;

            private global::System.Data.DataColumn columnblnAEDeclarationOfComplianceSubmitted;

            private global::System.Data.DataColumn columnblnTalmevikToSubmitAEComms;

            private global::System.Data.DataColumn columnblnTalmevikToProduceAELetters;

            private global::System.Data.DataColumn columnstrCompanyEmailSubject;

            private global::System.Data.DataColumn columnstrCompanyEmailMessage;

            private global::System.Data.DataColumn columnblnNestRetrieveCurrentSetupDetails;

            private global::System.Data.DataColumn columnlngenmMonthlyPayslipDateSetting;

            private global::System.Data.DataColumn columnlngDayOfMonth;

            private global::System.Data.DataColumn columnlngenmWeekInMonth;

            private global::System.Data.DataColumn columnlngenmDayOfWeek;

            private global::System.Data.DataColumn columnstrAutoEnrolmentNotes;

            private global::System.Data.DataColumn columndtmNextThreeYearAnniversary;

            private global::System.Data.DataColumn columnlngFKLUInvoiceFrequency;

            private global::System.Data.DataColumn columnlngenmInvoiceMethod;

            private global::System.Data.DataColumn columnlngInvoiceDueDays;

            private global::System.Data.DataColumn columnlngenmAutoChaseLevel;

            private global::System.Data.DataColumn columnblnVATApplicable;

            private global::System.Data.DataColumn columnblnEnableInvoicing;

            private global::System.Data.DataColumn columnstrInvoicePrefix;

            private global::System.Data.DataColumn columnstrInvoiceSuffix;

            private global::System.Data.DataColumn columnlngInvoiceNumberSeed;

            private global::System.Data.DataColumn columnlngenmPayPeriodPRPType;

            private global::System.Data.DataColumn columnstrAutoEnrolmentLetter;

            private global::System.Data.DataColumn columnstrAutoEnrolmentInsert;

            private global::System.Data.DataColumn columnstrNonEnrolmentLetter;

            private global::System.Data.DataColumn columnstrPostponementLetter;

            private global::System.Data.DataColumn columndtmLastSyncedWithPensionProvider;

            private global::System.Data.DataColumn columndtmReEnrolmentDate;

            private global::System.Data.DataColumn columnstrCompaniesHouseNumber;

            private global::System.Data.DataColumn columnstrMiraRexLetterCode;

            private global::System.Data.DataColumn columnblnCompanyAutoEnrolmentSettingsSelected;

            private global::System.Data.DataColumn columnblnQualifyingEarningsConfigured;

            private global::System.Data.DataColumn columnlngenmNetToGrossPensionOperation;

            private global::System.Data.DataColumn columnstrAccountingReference;

            private global::System.Data.DataColumn columnlngenmBillingModel;

            private global::System.Data.DataColumn columnlngWFKPortalRegistration;

            /// <summary>
            /// First of the apprentice levy columns. The allowance, brought-forward and override
            /// values are stored in separate dbl columns, and the period is an lng column.
            /// </summary>
            private global::System.Data.DataColumn columnlngenmApprenticeLevyClaimStatus;

            private global::System.Data.DataColumn columndblApprenticeLevyAllowance;

            private global::System.Data.DataColumn columndblBFApprenticeLevyPaid;

            private global::System.Data.DataColumn columnlngApprenticeLevyBFPeriod;

            private global::System.Data.DataColumn columnblnAERedeclarationOfComplianceSubmitted;

            private global::System.Data.DataColumn columndblInvoiceDiscountAmount;

            private global::System.Data.DataColumn columnblnBasicPlusHolidayInUmbrellaEarnings;

            private global::System.Data.DataColumn columndblApprenticeLevyOverride;

            private global::System.Data.DataColumn columndblApprenticeLevyAllowanceOverride;

            private global::System.Data.DataColumn columnlngenmInvoiceDateOption;

            private global::System.Data.DataColumn columnstrBACSReference;

            private global::System.Data.DataColumn columnlngenmPortalSynchronisation;

            private global::System.Data.DataColumn columnlngenmEmployeePortalAccess;

            private global::System.Data.DataColumn columnlngenmEmployeePayslipReleaseTiming;

            private global::System.Data.DataColumn columnlngenmEmployeeP60ReleaseTiming;

            private global::System.Data.DataColumn columnlngenmEmployeeP45ReleaseTiming;

            private global::System.Data.DataColumn columnlngenmPayslipType;

            private global::System.Data.DataColumn columnlngenmCompanyPortalAccess;

            /// <summary>
            /// Last column field declared. The four fields after it hold delegates instead of
            /// columns.
            /// </summary>
            private global::System.Data.DataColumn columnlngenmAllowCompanyToSetRemittancePaid;

            /// <summary>
            /// The first of four delegate fields typed tblCompanyRowChangeEventHandler, named for
            /// the changing, changed, deleting and deleted cases. Each starts as null and holds
            /// whatever handlers are assigned to it. No code in this class invokes them.
            /// </summary>
            private tblCompanyRowChangeEventHandler tblCompanyRowChangingEvent;

            private tblCompanyRowChangeEventHandler tblCompanyRowChangedEvent;

            private tblCompanyRowChangeEventHandler tblCompanyRowDeletingEvent;

            private tblCompanyRowChangeEventHandler tblCompanyRowDeletedEvent;
            
            /// <summary>
            /// DebuggerNonUserCodeAttribute makes the debugger step over this constructor by
            /// default. The same attribute is on every member below, so stepping into a column
            /// property jumps straight back to the caller.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblCompanyDataTable() {
                // Sets the fixed name tblCompany, unlike the internal constructor, which takes the
                // source table's name. DataSet.Tables looks tables up by this string.
                this.TableName = "tblCompany";
                // BeginInit and EndInit bracket InitClass, so all of InitClass runs while the
                // table is marked as initializing. Moving InitClass after EndInit would take it
                // out of that state.
                this.BeginInit();
                // The only step between BeginInit and EndInit. Whatever the column properties
                // return on a table made by this constructor comes from this call, or is null if
                // the call leaves a field unset.
                this.InitClass();
                // Ends the initializing state opened by BeginInit. It runs only if InitClass
                // returns normally.
                this.EndInit();
            }
            
            /// <summary>
            /// Builds a table that takes its settings from an existing DataTable. The source table
            /// must belong to a DataSet, because table.DataSet is read below without a null check.
            /// Columns and rows of the source are not copied here, and neither InitClass nor
            /// InitVars is called, so the column fields stay null on this path.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal tblCompanyDataTable(global::System.Data.DataTable table) {
                // The name always comes from the source table, whatever it is, instead of the
                // fixed tblCompany used by the public constructor.
                this.TableName = table.TableName;
                // CaseSensitive is copied only when the source overrides its DataSet's setting.
                // When they match, this table keeps its default and follows whichever DataSet it
                // is later added to.
                if ((table.CaseSensitive != table.DataSet.CaseSensitive)) {
                    this.CaseSensitive = table.CaseSensitive;
                }
                // Locales are compared by their ToString text, which for CultureInfo is the
                // culture name. For example, a source table set to en-US inside a DataSet set to
                // en-GB gives different strings, so en-US is copied. If both are en-GB, nothing is
                // set and the locale is left to follow the DataSet.
                if ((table.Locale.ToString() != table.DataSet.Locale.ToString())) {
                    this.Locale = table.Locale;
                }
                // Same pattern for the XML namespace: it is copied only when the source table
                // differs from its DataSet, so a table that just inherited its namespace does not
                // pin it here.
                if ((table.Namespace != table.DataSet.Namespace)) {
                    this.Namespace = table.Namespace;
                }
                // Prefix and MinimumCapacity are copied unconditionally, with no comparison
                // against the DataSet. They are table-level settings with no DataSet-wide value to
                // inherit.
                this.Prefix = table.Prefix;
                this.MinimumCapacity = table.MinimumCapacity;
            }
            
            /// <summary>
            /// Deserialization constructor, called through the ISerializable pattern rather than
            /// directly. The base DataTable constructor restores the table's schema and data from
            /// info before anything in this body runs.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected tblCompanyDataTable(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) : 
                    base(info, context) {
                // Runs after the base class has rebuilt the table. This is the only call on this
                // path, so the column properties return what InitVars stored, or null for any
                // field it leaves unset.
                this.InitVars();
            }
        
            /// <summary>
            /// Returns the column object, not a row value. Pass it to a DataRow indexer, for
            /// example row[table.lngPKCompanyColumn], to read or write that row's lngPKCompany.
            /// There is no setter, so callers cannot replace the column reference.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngPKCompanyColumn {
                // The getter only reads the field. It does no lookup in the Columns collection, so
                // it costs nothing and cannot fail, but it returns null if the field was never
                // set.
                get {
                    return this.columnlngPKCompany;
                }
            }
            
            /// <summary>
            /// Typed accessor for the lngFKBankAccount column. Using it instead of the string
            /// "lngFKBankAccount" lets the compiler catch a misspelt column.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngFKBankAccountColumn {
                get {
                    return this.columnlngFKBankAccount;
                }
            }
            
            /// <summary>
            /// Accessor for lngFKLUPayFrequency, following the same read-only pattern as
            /// lngPKCompanyColumn.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn {
                get {
                    return this.columnlngFKLUPayFrequency;
                }
            }
            
            /// <summary>
            /// Accessor for lngFKLUBACSFileFormat. The value returned is the field's reference, so
            /// two calls give the same DataColumn object.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngFKLUBACSFileFormatColumn {
                get {
                    return this.columnlngFKLUBACSFileFormat;
                }
            }
            
            /// <summary>
            /// Accessor for lngFKContact.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngFKContactColumn {
                get {
                    return this.columnlngFKContact;
                }
            }
            
            /// <summary>
            /// Accessor for lngFKPayslipReport.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngFKPayslipReportColumn {
                get {
                    return this.columnlngFKPayslipReport;
                }
            }
            
            /// <summary>
            /// Accessor for strGLCode. It is unrelated in code to the GL code length and position
            /// accessors that follow.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strGLCodeColumn {
                get {
                    return this.columnstrGLCode;
                }
            }
            
            /// <summary>
            /// First of five length accessors, declared in the same Company, Division, Department,
            /// Location, Event order as their fields. Each returns its own column, and none reads
            /// or checks another.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeCompanyLengthColumn {
                get {
                    return this.columnlngGLCodeCompanyLength;
                }
            }
            
            /// <summary>
            /// Division length accessor. Its position counterpart is
            /// lngGLCodeDivisionPositionColumn below.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeDivisionLengthColumn {
                get {
                    return this.columnlngGLCodeDivisionLength;
                }
            }
            
            /// <summary>
            /// Department length accessor. Its position counterpart is
            /// lngGLCodeDepartmentPositionColumn.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeDepartmentLengthColumn {
                get {
                    return this.columnlngGLCodeDepartmentLength;
                }
            }
            
            /// <summary>
            /// Location length accessor. Its position counterpart is
            /// lngGLCodeLocationPositionColumn.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeLocationLengthColumn {
                get {
                    return this.columnlngGLCodeLocationLength;
                }
            }
            
            /// <summary>
            /// Event length accessor, last of the length group. Its position counterpart is
            /// lngGLCodeEventPositionColumn.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeEventLengthColumn {
                get {
                    return this.columnlngGLCodeEventLength;
                }
            }
            
            /// <summary>
            /// First of five position accessors, matching the length accessors above by name only.
            /// Reading a pair means calling both properties separately.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeCompanyPositionColumn {
                get {
                    return this.columnlngGLCodeCompanyPosition;
                }
            }
            
            /// <summary>
            /// Division position accessor.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeDivisionPositionColumn {
                get {
                    return this.columnlngGLCodeDivisionPosition;
                }
            }
            
            /// <summary>
            /// Department position accessor.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeDepartmentPositionColumn {
                get {
                    return this.columnlngGLCodeDepartmentPosition;
                }
            }
            
            /// <summary>
            /// Location position accessor.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeLocationPositionColumn {
                get {
                    return this.columnlngGLCodeLocationPosition;
                }
            }
            
            /// <summary>
            /// Event position accessor, the last of the GL code group.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngGLCodeEventPositionColumn {
                get {
                    return this.columnlngGLCodeEventPosition;
                }
            }
            
            /// <summary>
            /// Accessor for strVPCompanyRef.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strVPCompanyRefColumn {
                get {
                    return this.columnstrVPCompanyRef;
                }
            }
            
            /// <summary>
            /// Accessor for strCompanyName. Like the others, it returns null rather than throwing
            /// if the field has not been assigned.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.columnstrCompanyName;
                }
            }
            
            /// <summary>
            /// First of four address line accessors. Each returns its own column, so code that
            /// builds a full address must call strAddress1Column through strAddress4Column in turn.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strAddress1Column {
                get {
                    return this.columnstrAddress1;
                }
            }
            
            /// <summary>
            /// Second address line accessor.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strAddress2Column {
                get {
                    return this.columnstrAddress2;
                }
            }
            
            /// <summary>
            /// Third address line accessor.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strAddress3Column {
                get {
                    return this.columnstrAddress3;
                }
            }
            
            /// <summary>
            /// Fourth and last address line accessor, and the last column property in the class.
            /// Columns from strPostcode onward have fields but no property here.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strAddress4Column {
                get {
                    // Returns the strAddress4 column reference as stored, with no check for null.
                    return this.columnstrAddress4;
                }
            }
        }
    }
}

#pragma warning restore 1591
