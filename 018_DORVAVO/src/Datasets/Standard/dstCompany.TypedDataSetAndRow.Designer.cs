// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompany : global::System.Data.DataSet {
        private tblCompanyDataTable tabletblCompany;

        public dstCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyDataTable tblCompany { get { return this.tabletblCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstCompany cln = ((dstCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompany = ((tblCompanyDataTable)(base.Tables["tblCompany"]));
            if ((this.tabletblCompany != null)) {
                this.tabletblCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompany";
            this.tabletblCompany = new tblCompanyDataTable();
            base.Tables.Add(this.tabletblCompany);
        }

        public partial class tblCompanyDataTable {

            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn strTaxRefColumn { get { return this.columnstrTaxRef; } }
            public global::System.Data.DataColumn strAutoPayRefColumn { get { return this.columnstrAutoPayRef; } }
            public global::System.Data.DataColumn strAutoPayAcNoColumn { get { return this.columnstrAutoPayAcNo; } }
            public global::System.Data.DataColumn strAutoPayCustomerNumberColumn { get { return this.columnstrAutoPayCustomerNumber; } }
            public global::System.Data.DataColumn blnDepartmentColumn { get { return this.columnblnDepartment; } }
            public global::System.Data.DataColumn blnDivisionColumn { get { return this.columnblnDivision; } }
            public global::System.Data.DataColumn blnLocationColumn { get { return this.columnblnLocation; } }
            public global::System.Data.DataColumn lngViewByDepartmentColumn { get { return this.columnlngViewByDepartment; } }
            public global::System.Data.DataColumn lngViewByDivisionColumn { get { return this.columnlngViewByDivision; } }
            public global::System.Data.DataColumn lngViewByLocationColumn { get { return this.columnlngViewByLocation; } }
            public global::System.Data.DataColumn lngNICMethodColumn { get { return this.columnlngNICMethod; } }
            public global::System.Data.DataColumn lngCalculationTypeColumn { get { return this.columnlngCalculationType; } }
            public global::System.Data.DataColumn blnSEReliefColumn { get { return this.columnblnSERelief; } }
            public global::System.Data.DataColumn blnForenamesOnPayslipColumn { get { return this.columnblnForenamesOnPayslip; } }
            public global::System.Data.DataColumn blnDisplayForenamesColumn { get { return this.columnblnDisplayForenames; } }
            public global::System.Data.DataColumn blnShowPayMethodColumn { get { return this.columnblnShowPayMethod; } }
            public global::System.Data.DataColumn blnPrintZeroNetPayColumn { get { return this.columnblnPrintZeroNetPay; } }
            public global::System.Data.DataColumn strEOYPermitColumn { get { return this.columnstrEOYPermit; } }
            public global::System.Data.DataColumn dblRoundingColumn { get { return this.columndblRounding; } }
            public global::System.Data.DataColumn lngStaffNoLengthColumn { get { return this.columnlngStaffNoLength; } }
            public global::System.Data.DataColumn blnPayPeriodsAcceptedColumn { get { return this.columnblnPayPeriodsAccepted; } }
            public global::System.Data.DataColumn blnClosedColumn { get { return this.columnblnClosed; } }
            public global::System.Data.DataColumn blnLockedColumn { get { return this.columnblnLocked; } }
            public global::System.Data.DataColumn blnTaxCodesUpliftedColumn { get { return this.columnblnTaxCodesUplifted; } }
            public global::System.Data.DataColumn blnPrintSecurityPayslipBoxesColumn { get { return this.columnblnPrintSecurityPayslipBoxes; } }
            public global::System.Data.DataColumn blnSortByStaffNumberColumn { get { return this.columnblnSortByStaffNumber; } }
            public global::System.Data.DataColumn blnSortByStaffNameColumn { get { return this.columnblnSortByStaffName; } }
            public global::System.Data.DataColumn blnSortByCurrentTaxPeriodColumn { get { return this.columnblnSortByCurrentTaxPeriod; } }
            public global::System.Data.DataColumn blnIncludeLeaversColumn { get { return this.columnblnIncludeLeavers; } }
            public global::System.Data.DataColumn blnAlwaysExpandDisplayTreeColumn { get { return this.columnblnAlwaysExpandDisplayTree; } }
            public global::System.Data.DataColumn lngMigrationToNextTaxYearColumn { get { return this.columnlngMigrationToNextTaxYear; } }
            public global::System.Data.DataColumn blnSinglePayslipPerPageColumn { get { return this.columnblnSinglePayslipPerPage; } }
            public global::System.Data.DataColumn blnShowBACSHeaderColumn { get { return this.columnblnShowBACSHeader; } }
            public global::System.Data.DataColumn lngSchemeTypeColumn { get { return this.columnlngSchemeType; } }
            public global::System.Data.DataColumn strECONColumn { get { return this.columnstrECON; } }
            public global::System.Data.DataColumn strECONSuffixColumn { get { return this.columnstrECONSuffix; } }
            public global::System.Data.DataColumn lngECONSchemeTypeColumn { get { return this.columnlngECONSchemeType; } }
            public global::System.Data.DataColumn dtmLockedDateColumn { get { return this.columndtmLockedDate; } }
            public global::System.Data.DataColumn strLockedByColumn { get { return this.columnstrLockedBy; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn dtmModificationDateColumn { get { return this.columndtmModificationDate; } }
            public global::System.Data.DataColumn strBACSDefaultPathColumn { get { return this.columnstrBACSDefaultPath; } }
            public global::System.Data.DataColumn blnShowHolidayPayColumn { get { return this.columnblnShowHolidayPay; } }
            public global::System.Data.DataColumn blnShowEmployersPensionColumn { get { return this.columnblnShowEmployersPension; } }
            public global::System.Data.DataColumn blnPrintSalutationColumn { get { return this.columnblnPrintSalutation; } }
            public global::System.Data.DataColumn blnSuppressTitlesColumn { get { return this.columnblnSuppressTitles; } }
            public global::System.Data.DataColumn blnShowAddressOnPayrollLabelsColumn { get { return this.columnblnShowAddressOnPayrollLabels; } }
            public global::System.Data.DataColumn blnPayifNoHoursColumn { get { return this.columnblnPayifNoHours; } }
            public global::System.Data.DataColumn dblHolidayGPPerColumn { get { return this.columndblHolidayGPPer; } }
            public global::System.Data.DataColumn dblGrossPayLimitColumn { get { return this.columndblGrossPayLimit; } }
            public global::System.Data.DataColumn lngTreeViewDisplayOrderColumn { get { return this.columnlngTreeViewDisplayOrder; } }
            public global::System.Data.DataColumn blnShowHolidayCreditsColumn { get { return this.columnblnShowHolidayCredits; } }
            public global::System.Data.DataColumn strRemittersNarrativeColumn { get { return this.columnstrRemittersNarrative; } }
            public global::System.Data.DataColumn strBeneficiaryNarrativeColumn { get { return this.columnstrBeneficiaryNarrative; } }
            public global::System.Data.DataColumn blnPageThrowSectionsColumn { get { return this.columnblnPageThrowSections; } }
            public global::System.Data.DataColumn blnSupressSupercededP11Column { get { return this.columnblnSupressSupercededP11; } }
            public global::System.Data.DataColumn blnParallelRunColumn { get { return this.columnblnParallelRun; } }
            public global::System.Data.DataColumn blnBacsReportIncOpenedEmpColumn { get { return this.columnblnBacsReportIncOpenedEmp; } }
            public global::System.Data.DataColumn dtmGoLiveDateColumn { get { return this.columndtmGoLiveDate; } }
            public global::System.Data.DataColumn lngFKTaxDistrictColumn { get { return this.columnlngFKTaxDistrict; } }
            public global::System.Data.DataColumn strCompanyGLCodeColumn { get { return this.columnstrCompanyGLCode; } }
            public global::System.Data.DataColumn blnDisableHolCreditWarningColumn { get { return this.columnblnDisableHolCreditWarning; } }
            public global::System.Data.DataColumn blnCalcAuditNINetRebateColumn { get { return this.columnblnCalcAuditNINetRebate; } }
            public global::System.Data.DataColumn blnSuppressTitleShadingColumn { get { return this.columnblnSuppressTitleShading; } }
            public global::System.Data.DataColumn blnHolCreditsIncStatPaymentsColumn { get { return this.columnblnHolCreditsIncStatPayments; } }
            public global::System.Data.DataColumn strSenderIdColumn { get { return this.columnstrSenderId; } }
            public global::System.Data.DataColumn strAuthenicationValueColumn { get { return this.columnstrAuthenicationValue; } }
            public global::System.Data.DataColumn strP14UniqueIDColumn { get { return this.columnstrP14UniqueID; } }
            public global::System.Data.DataColumn blnEOYAcceptedColumn { get { return this.columnblnEOYAccepted; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn lngCompanyIndexColumn { get { return this.columnlngCompanyIndex; } }
            public global::System.Data.DataColumn lngAverageHoursPeriodColumn { get { return this.columnlngAverageHoursPeriod; } }
            public global::System.Data.DataColumn lngFontSizeColumn { get { return this.columnlngFontSize; } }
            public global::System.Data.DataColumn blnShowEeCostIRRemColumn { get { return this.columnblnShowEeCostIRRem; } }
            public global::System.Data.DataColumn blnEmployeePayAdviceColumn { get { return this.columnblnEmployeePayAdvice; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn strAccountOfficeRefColumn { get { return this.columnstrAccountOfficeRef; } }
            public global::System.Data.DataColumn strAccountOfficeColumn { get { return this.columnstrAccountOffice; } }
            public global::System.Data.DataColumn strEmailPasswordColumn { get { return this.columnstrEmailPassword; } }
            public global::System.Data.DataColumn dtmCessationDateColumn { get { return this.columndtmCessationDate; } }
            public global::System.Data.DataColumn blnFBI2RegisteredColumn { get { return this.columnblnFBI2Registered; } }
            public global::System.Data.DataColumn blnCHAPSAdviceIndicatorColumn { get { return this.columnblnCHAPSAdviceIndicator; } }
            public global::System.Data.DataColumn strCHAPSPaymentNarrativeColumn { get { return this.columnstrCHAPSPaymentNarrative; } }
            public global::System.Data.DataColumn strEOYCorreleationIDColumn { get { return this.columnstrEOYCorreleationID; } }
            public global::System.Data.DataColumn strEOYStatusColumn { get { return this.columnstrEOYStatus; } }
            public global::System.Data.DataColumn strEOYP35PartCorreleationIDColumn { get { return this.columnstrEOYP35PartCorreleationID; } }
            public global::System.Data.DataColumn strEOYP35PartStatusColumn { get { return this.columnstrEOYP35PartStatus; } }
            public global::System.Data.DataColumn strEOYP14PartCorreleationIDColumn { get { return this.columnstrEOYP14PartCorreleationID; } }
            public global::System.Data.DataColumn strEOYP14PartStatusColumn { get { return this.columnstrEOYP14PartStatus; } }
            public global::System.Data.DataColumn strEOYErrorColumn { get { return this.columnstrEOYError; } }
            public global::System.Data.DataColumn strEOYP35PartErrorColumn { get { return this.columnstrEOYP35PartError; } }
            public global::System.Data.DataColumn strEOYP14PartErrorColumn { get { return this.columnstrEOYP14PartError; } }
            public global::System.Data.DataColumn blnYTDIRRemColumn { get { return this.columnblnYTDIRRem; } }
            public global::System.Data.DataColumn strUserDefinedLabel1Column { get { return this.columnstrUserDefinedLabel1; } }
            public global::System.Data.DataColumn strUserDefinedLabel2Column { get { return this.columnstrUserDefinedLabel2; } }
            public global::System.Data.DataColumn strUserDefinedLabel3Column { get { return this.columnstrUserDefinedLabel3; } }
            public global::System.Data.DataColumn strUserDefinedLabel4Column { get { return this.columnstrUserDefinedLabel4; } }
            public global::System.Data.DataColumn strUserDefinedLabel5Column { get { return this.columnstrUserDefinedLabel5; } }
            public global::System.Data.DataColumn lngFKCompanyExtensionColumn { get { return this.columnlngFKCompanyExtension; } }
            public global::System.Data.DataColumn blnWindowedOHPZ1Column { get { return this.columnblnWindowedOHPZ1; } }
            public global::System.Data.DataColumn strLogoLocationColumn { get { return this.columnstrLogoLocation; } }
            public global::System.Data.DataColumn imgLogoColumn { get { return this.columnimgLogo; } }
            public global::System.Data.DataColumn strCoRegNoColumn { get { return this.columnstrCoRegNo; } }
            public global::System.Data.DataColumn strVATNoColumn { get { return this.columnstrVATNo; } }
            public global::System.Data.DataColumn strAccountNoColumn { get { return this.columnstrAccountNo; } }
            public global::System.Data.DataColumn blnPrePrintedStationaryColumn { get { return this.columnblnPrePrintedStationary; } }
            public global::System.Data.DataColumn blnNonDisclosureColumn { get { return this.columnblnNonDisclosure; } }
            public global::System.Data.DataColumn lngNextInvoiceNoColumn { get { return this.columnlngNextInvoiceNo; } }
            public global::System.Data.DataColumn strPaymentTermsColumn { get { return this.columnstrPaymentTerms; } }
            public global::System.Data.DataColumn strInvoiceScheduleColumn { get { return this.columnstrInvoiceSchedule; } }
            public global::System.Data.DataColumn strInvoiceTemplateColumn { get { return this.columnstrInvoiceTemplate; } }
            public global::System.Data.DataColumn lngInvoiceLinesColumn { get { return this.columnlngInvoiceLines; } }
            public global::System.Data.DataColumn strInvCellEmployeeNoColumn { get { return this.columnstrInvCellEmployeeNo; } }
            public global::System.Data.DataColumn strInvCellEmployeeNameColumn { get { return this.columnstrInvCellEmployeeName; } }
            public global::System.Data.DataColumn strInvCellPositionColumn { get { return this.columnstrInvCellPosition; } }
            public global::System.Data.DataColumn strInvCellDescriptionColumn { get { return this.columnstrInvCellDescription; } }
            public global::System.Data.DataColumn strInvCellRateColumn { get { return this.columnstrInvCellRate; } }
            public global::System.Data.DataColumn strInvCellHoursColumn { get { return this.columnstrInvCellHours; } }
            public global::System.Data.DataColumn strInvCellValueColumn { get { return this.columnstrInvCellValue; } }
            public global::System.Data.DataColumn strInvCellReferenceColumn { get { return this.columnstrInvCellReference; } }
            public global::System.Data.DataColumn strInvCellCoRegNoColumn { get { return this.columnstrInvCellCoRegNo; } }
            public global::System.Data.DataColumn strInvCellVATNoColumn { get { return this.columnstrInvCellVATNo; } }
            public global::System.Data.DataColumn strInvCellInvoiceNoColumn { get { return this.columnstrInvCellInvoiceNo; } }
            public global::System.Data.DataColumn strInvCellInvoiceDateColumn { get { return this.columnstrInvCellInvoiceDate; } }
            public global::System.Data.DataColumn strInvCellPONumberColumn { get { return this.columnstrInvCellPONumber; } }
            public global::System.Data.DataColumn strInvCellAccountNoColumn { get { return this.columnstrInvCellAccountNo; } }
            public global::System.Data.DataColumn strInvCellPaymentTermsColumn { get { return this.columnstrInvCellPaymentTerms; } }
            public global::System.Data.DataColumn strInvCellLogoColumn { get { return this.columnstrInvCellLogo; } }
            public global::System.Data.DataColumn strInvCellTotalNetColumn { get { return this.columnstrInvCellTotalNet; } }
            public global::System.Data.DataColumn strInvCellTotalVATColumn { get { return this.columnstrInvCellTotalVAT; } }
            public global::System.Data.DataColumn strInvCellInvoiceTotalColumn { get { return this.columnstrInvCellInvoiceTotal; } }
            public global::System.Data.DataColumn lngInvoiceDetailStartRowColumn { get { return this.columnlngInvoiceDetailStartRow; } }
            public global::System.Data.DataColumn strInvCellInvoiceHeadingColumn { get { return this.columnstrInvCellInvoiceHeading; } }
            public global::System.Data.DataColumn strInvoiceFolderColumn { get { return this.columnstrInvoiceFolder; } }
            public global::System.Data.DataColumn strInvCellCustomerAddressColumn { get { return this.columnstrInvCellCustomerAddress; } }
            public global::System.Data.DataColumn blnSuppressTreeViewColumn { get { return this.columnblnSuppressTreeView; } }
            public global::System.Data.DataColumn strSubmissionSerialNoColumn { get { return this.columnstrSubmissionSerialNo; } }
            public global::System.Data.DataColumn lngCompanyBacsNoColumn { get { return this.columnlngCompanyBacsNo; } }
            public global::System.Data.DataColumn blnShowERNIColumn { get { return this.columnblnShowERNI; } }
            public global::System.Data.DataColumn blnAllowHolAccReleaseColumn { get { return this.columnblnAllowHolAccRelease; } }
            public global::System.Data.DataColumn strTemplateRefColumn { get { return this.columnstrTemplateRef; } }
            public global::System.Data.DataColumn lngGALRALIACompanyDatabaseIDColumn { get { return this.columnlngGALRALIACompanyDatabaseID; } }
            public global::System.Data.DataColumn lngBasicPayAdjustmentColumn { get { return this.columnlngBasicPayAdjustment; } }
            public global::System.Data.DataColumn blnThreePartP45StatColumn { get { return this.columnblnThreePartP45Stat; } }
            public global::System.Data.DataColumn lngBacsPaymentTypeColumn { get { return this.columnlngBacsPaymentType; } }
            public global::System.Data.DataColumn blnExcludeOnHoldColumn { get { return this.columnblnExcludeOnHold; } }
            public global::System.Data.DataColumn blnShowErsNIEarnOnCalcAuditColumn { get { return this.columnblnShowErsNIEarnOnCalcAudit; } }
            public global::System.Data.DataColumn blnPrintBoxesOnMasterMailerColumn { get { return this.columnblnPrintBoxesOnMasterMailer; } }
            public global::System.Data.DataColumn blnBankOfAmericaFormatColumn { get { return this.columnblnBankOfAmericaFormat; } }
            public global::System.Data.DataColumn strCMECReferenceColumn { get { return this.columnstrCMECReference; } }
            public global::System.Data.DataColumn blnDEOFormatColumn { get { return this.columnblnDEOFormat; } }
            public global::System.Data.DataColumn blnEncryptemailColumn { get { return this.columnblnEncryptemail; } }
            public global::System.Data.DataColumn blnSuppressAddressOPHZColumn { get { return this.columnblnSuppressAddressOPHZ; } }
            public global::System.Data.DataColumn strAPACSBACSNumberColumn { get { return this.columnstrAPACSBACSNumber; } }
            public global::System.Data.DataColumn strAutoReportsFolderColumn { get { return this.columnstrAutoReportsFolder; } }
            public global::System.Data.DataColumn blnEmailPayslipToEmpColumn { get { return this.columnblnEmailPayslipToEmp; } }
            public global::System.Data.DataColumn strPayFreqMigratedColumn { get { return this.columnstrPayFreqMigrated; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn lngTargetPKColumn { get { return this.columnlngTargetPK; } }
            public global::System.Data.DataColumn blnRTIEnabledColumn { get { return this.columnblnRTIEnabled; } }
            public global::System.Data.DataColumn blnBACSTELIPColumn { get { return this.columnblnBACSTELIP; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn blnRTIOnboardedColumn { get { return this.columnblnRTIOnboarded; } }
            public global::System.Data.DataColumn blnFinalSubmissionSubmittedColumn { get { return this.columnblnFinalSubmissionSubmitted; } }
            public global::System.Data.DataColumn blnIrregularPaymentColumn { get { return this.columnblnIrregularPayment; } }
            public global::System.Data.DataColumn strNormalHoursWorkedColumn { get { return this.columnstrNormalHoursWorked; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn dblHolsAllowanceColumn { get { return this.columndblHolsAllowance; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn lngFKLUPensionSchemeTypeColumn { get { return this.columnlngFKLUPensionSchemeType; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn strFaxNumberColumn { get { return this.columnstrFaxNumber; } }
            public global::System.Data.DataColumn strWebsiteColumn { get { return this.columnstrWebsite; } }
            public global::System.Data.DataColumn blnHMRCPaymentQuarterlyColumn { get { return this.columnblnHMRCPaymentQuarterly; } }
            public global::System.Data.DataColumn strWorkTimesColumn { get { return this.columnstrWorkTimes; } }
            public global::System.Data.DataColumn strQuarterlyRptTextColumn { get { return this.columnstrQuarterlyRptText; } }
            public global::System.Data.DataColumn strQuartRptModifiedColumn { get { return this.columnstrQuartRptModified; } }
            public global::System.Data.DataColumn strSignatureColumn { get { return this.columnstrSignature; } }
            public global::System.Data.DataColumn blnPayDirectColumn { get { return this.columnblnPayDirect; } }
            public global::System.Data.DataColumn dblTotalDueColumn { get { return this.columndblTotalDue; } }
            public global::System.Data.DataColumn dblEOYTotalSSPRecoveryColumn { get { return this.columndblEOYTotalSSPRecovery; } }
            public global::System.Data.DataColumn strFooterColumn { get { return this.columnstrFooter; } }
            public global::System.Data.DataColumn lngFKContactBureauColumn { get { return this.columnlngFKContactBureau; } }
            public global::System.Data.DataColumn blnTotalLinesOnUmbrellaColumn { get { return this.columnblnTotalLinesOnUmbrella; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn dtmDBPasingEndColumn { get { return this.columndtmDBPasingEnd; } }
            public global::System.Data.DataColumn lngWeeklyPostponementColumn { get { return this.columnlngWeeklyPostponement; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementColumn { get { return this.columnlngTwoWeeklyPostponement; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementColumn { get { return this.columnlngFourWeeklyPostponement; } }
            public global::System.Data.DataColumn lngMonthlyPostponementColumn { get { return this.columnlngMonthlyPostponement; } }
            public global::System.Data.DataColumn lngEASNumberOfPartsColumn { get { return this.columnlngEASNumberOfParts; } }
            public global::System.Data.DataColumn strEASUniquePartIDColumn { get { return this.columnstrEASUniquePartID; } }
            public global::System.Data.DataColumn dtmEPSInactivityDateColumn { get { return this.columndtmEPSInactivityDate; } }
            public global::System.Data.DataColumn lngAnnualTaxMonthColumn { get { return this.columnlngAnnualTaxMonth; } }
            public global::System.Data.DataColumn lngHMRCPaymentColumn { get { return this.columnlngHMRCPayment; } }
            public global::System.Data.DataColumn blnSplitPAYESchemeColumn { get { return this.columnblnSplitPAYEScheme; } }
            public global::System.Data.DataColumn blnOnePageCalcAuditReportColumn { get { return this.columnblnOnePageCalcAuditReport; } }
            public global::System.Data.DataColumn blnForiegnTaxDeductionColumn { get { return this.columnblnForiegnTaxDeduction; } }
            public global::System.Data.DataColumn lngFKAdditionDeductionForiegnTaxColumn { get { return this.columnlngFKAdditionDeductionForiegnTax; } }
            public global::System.Data.DataColumn blnAllowTalmevikToAssessWorkersColumn { get { return this.columnblnAllowTalmevikToAssessWorkers; } }
            public global::System.Data.DataColumn lngFKAEPensionSchemeTypeColumn { get { return this.columnlngFKAEPensionSchemeType; } }
            public global::System.Data.DataColumn dtmThreeYearAnniversaryColumn { get { return this.columndtmThreeYearAnniversary; } }
            public global::System.Data.DataColumn blnStagingAssesmentRunColumn { get { return this.columnblnStagingAssesmentRun; } }
            public global::System.Data.DataColumn lngEmploymentAllowanceColumn { get { return this.columnlngEmploymentAllowance; } }
            public global::System.Data.DataColumn strCOTAXUTRColumn { get { return this.columnstrCOTAXUTR; } }
            public global::System.Data.DataColumn strSAUTRColumn { get { return this.columnstrSAUTR; } }
            public global::System.Data.DataColumn lngFKBankAccountHMRCColumn { get { return this.columnlngFKBankAccountHMRC; } }
            public global::System.Data.DataColumn blnUseBankForHMRCREpaymentsColumn { get { return this.columnblnUseBankForHMRCREpayments; } }
            public global::System.Data.DataColumn blnBankAccountDetailsSentToHMRCColumn { get { return this.columnblnBankAccountDetailsSentToHMRC; } }
            public global::System.Data.DataColumn dtmEmpAllowSubmissionDateColumn { get { return this.columndtmEmpAllowSubmissionDate; } }
            public global::System.Data.DataColumn blnMicroEmployerTempRelaxationColumn { get { return this.columnblnMicroEmployerTempRelaxation; } }
            public global::System.Data.DataColumn blnPostponeAssessonStagingColumn { get { return this.columnblnPostponeAssessonStaging; } }
            public global::System.Data.DataColumn blnPostponeNewEmployeesColumn { get { return this.columnblnPostponeNewEmployees; } }
            public global::System.Data.DataColumn blnEnableEJPostponementColumn { get { return this.columnblnEnableEJPostponement; } }
            public global::System.Data.DataColumn blnPRPalignedToTaxperiodColumn { get { return this.columnblnPRPalignedToTaxperiod; } }
            public global::System.Data.DataColumn blnProRataAgreementColumn { get { return this.columnblnProRataAgreement; } }
            public global::System.Data.DataColumn dtmDelayAssessmentDateColumn { get { return this.columndtmDelayAssessmentDate; } }
            public global::System.Data.DataColumn lngWeeklyPostponementNewEmpColumn { get { return this.columnlngWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementNewEmpColumn { get { return this.columnlngTwoWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementNewEmpColumn { get { return this.columnlngFourWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngMonthlyPostponementNewEmpColumn { get { return this.columnlngMonthlyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngPostponeAllNewEmpsColumn { get { return this.columnlngPostponeAllNewEmps; } }
            public global::System.Data.DataColumn lngWeeklyPostponementEJColumn { get { return this.columnlngWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementEJColumn { get { return this.columnlngTwoWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementEJColumn { get { return this.columnlngFourWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngMonthlyPostponementEJColumn { get { return this.columnlngMonthlyPostponementEJ; } }
            public global::System.Data.DataColumn lngPostponeAllEJsColumn { get { return this.columnlngPostponeAllEJs; } }
            public global::System.Data.DataColumn blnDefineOwnPostponementOnStagingColumn { get { return this.columnblnDefineOwnPostponementOnStaging; } }
            public global::System.Data.DataColumn blnWholeMonthPostponementOnNewEmpColumn { get { return this.columnblnWholeMonthPostponementOnNewEmp; } }
            public global::System.Data.DataColumn blnWholeMonthPostponementOnEJColumn { get { return this.columnblnWholeMonthPostponementOnEJ; } }
            public global::System.Data.DataColumn lngEffectiveDateOptionColumn { get { return this.columnlngEffectiveDateOption; } }
            public global::System.Data.DataColumn lngEmailDeliveryMethodEnumColumn { get { return this.columnlngEmailDeliveryMethodEnum; } }
            public global::System.Data.DataColumn strEmailSmtpServerColumn { get { return this.columnstrEmailSmtpServer; } }
            public global::System.Data.DataColumn lngEmailSmtpPortNoColumn { get { return this.columnlngEmailSmtpPortNo; } }
            public global::System.Data.DataColumn strEmailLoginNameColumn { get { return this.columnstrEmailLoginName; } }
            public global::System.Data.DataColumn strEmailLoginPasswordColumn { get { return this.columnstrEmailLoginPassword; } }
            public global::System.Data.DataColumn strEmailSenderNameColumn { get { return this.columnstrEmailSenderName; } }
            public global::System.Data.DataColumn dblBFEmpAllowanceColumn { get { return this.columndblBFEmpAllowance; } }
            public global::System.Data.DataColumn lngEASetAndEPSSubmittedPeriodColumn { get { return this.columnlngEASetAndEPSSubmittedPeriod; } }
            public global::System.Data.DataColumn blnEmailSmtpSSLColumn { get { return this.columnblnEmailSmtpSSL; } }
            public global::System.Data.DataColumn strEmailSenderAddressColumn { get { return this.columnstrEmailSenderAddress; } }
            public global::System.Data.DataColumn dtmLastDateOfReportedInactivityColumn { get { return this.columndtmLastDateOfReportedInactivity; } }
            public global::System.Data.DataColumn strEmailSubjectColumn { get { return this.columnstrEmailSubject; } }
            public global::System.Data.DataColumn strEmailMessageColumn { get { return this.columnstrEmailMessage; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }
            public global::System.Data.DataColumn lngWPKCompanyColumn { get { return this.columnlngWPKCompany; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn lngEABroughtForwardPeriodColumn { get { return this.columnlngEABroughtForwardPeriod; } }
            public global::System.Data.DataColumn blnAEActionPlanCreatedColumn { get { return this.columnblnAEActionPlanCreated; } }
            public global::System.Data.DataColumn blnAECostAnalysisProducedColumn { get { return this.columnblnAECostAnalysisProduced; } }
            public global::System.Data.DataColumn blnAEEmployerDataVerifiedColumn { get { return this.columnblnAEEmployerDataVerified; } }
            public global::System.Data.DataColumn blnAEDeclarationOfComplianceSubmittedColumn { get { return this.columnblnAEDeclarationOfComplianceSubmitted; } }
            public global::System.Data.DataColumn blnTalmevikToSubmitAECommsColumn { get { return this.columnblnTalmevikToSubmitAEComms; } }
            public global::System.Data.DataColumn blnTalmevikToProduceAELettersColumn { get { return this.columnblnTalmevikToProduceAELetters; } }
            public global::System.Data.DataColumn strCompanyEmailSubjectColumn { get { return this.columnstrCompanyEmailSubject; } }
            public global::System.Data.DataColumn strCompanyEmailMessageColumn { get { return this.columnstrCompanyEmailMessage; } }
            public global::System.Data.DataColumn blnNestRetrieveCurrentSetupDetailsColumn { get { return this.columnblnNestRetrieveCurrentSetupDetails; } }
            public global::System.Data.DataColumn lngenmMonthlyPayslipDateSettingColumn { get { return this.columnlngenmMonthlyPayslipDateSetting; } }
            public global::System.Data.DataColumn lngDayOfMonthColumn { get { return this.columnlngDayOfMonth; } }
            public global::System.Data.DataColumn lngenmWeekInMonthColumn { get { return this.columnlngenmWeekInMonth; } }
            public global::System.Data.DataColumn lngenmDayOfWeekColumn { get { return this.columnlngenmDayOfWeek; } }
            public global::System.Data.DataColumn strAutoEnrolmentNotesColumn { get { return this.columnstrAutoEnrolmentNotes; } }
            public global::System.Data.DataColumn dtmNextThreeYearAnniversaryColumn { get { return this.columndtmNextThreeYearAnniversary; } }
            public global::System.Data.DataColumn lngFKLUInvoiceFrequencyColumn { get { return this.columnlngFKLUInvoiceFrequency; } }
            public global::System.Data.DataColumn lngenmInvoiceMethodColumn { get { return this.columnlngenmInvoiceMethod; } }
            public global::System.Data.DataColumn lngInvoiceDueDaysColumn { get { return this.columnlngInvoiceDueDays; } }
            public global::System.Data.DataColumn lngenmAutoChaseLevelColumn { get { return this.columnlngenmAutoChaseLevel; } }
            public global::System.Data.DataColumn blnVATApplicableColumn { get { return this.columnblnVATApplicable; } }
            public global::System.Data.DataColumn blnEnableInvoicingColumn { get { return this.columnblnEnableInvoicing; } }
            public global::System.Data.DataColumn strInvoicePrefixColumn { get { return this.columnstrInvoicePrefix; } }
            public global::System.Data.DataColumn strInvoiceSuffixColumn { get { return this.columnstrInvoiceSuffix; } }
            public global::System.Data.DataColumn lngInvoiceNumberSeedColumn { get { return this.columnlngInvoiceNumberSeed; } }
            public global::System.Data.DataColumn lngenmPayPeriodPRPTypeColumn { get { return this.columnlngenmPayPeriodPRPType; } }
            public global::System.Data.DataColumn strAutoEnrolmentLetterColumn { get { return this.columnstrAutoEnrolmentLetter; } }
            public global::System.Data.DataColumn strAutoEnrolmentInsertColumn { get { return this.columnstrAutoEnrolmentInsert; } }
            public global::System.Data.DataColumn strNonEnrolmentLetterColumn { get { return this.columnstrNonEnrolmentLetter; } }
            public global::System.Data.DataColumn strPostponementLetterColumn { get { return this.columnstrPostponementLetter; } }
            public global::System.Data.DataColumn dtmLastSyncedWithPensionProviderColumn { get { return this.columndtmLastSyncedWithPensionProvider; } }
            public global::System.Data.DataColumn dtmReEnrolmentDateColumn { get { return this.columndtmReEnrolmentDate; } }
            public global::System.Data.DataColumn strCompaniesHouseNumberColumn { get { return this.columnstrCompaniesHouseNumber; } }
            public global::System.Data.DataColumn strMiraRexLetterCodeColumn { get { return this.columnstrMiraRexLetterCode; } }
            public global::System.Data.DataColumn blnCompanyAutoEnrolmentSettingsSelectedColumn { get { return this.columnblnCompanyAutoEnrolmentSettingsSelected; } }
            public global::System.Data.DataColumn blnQualifyingEarningsConfiguredColumn { get { return this.columnblnQualifyingEarningsConfigured; } }
            public global::System.Data.DataColumn lngenmNetToGrossPensionOperationColumn { get { return this.columnlngenmNetToGrossPensionOperation; } }
            public global::System.Data.DataColumn strAccountingReferenceColumn { get { return this.columnstrAccountingReference; } }
            public global::System.Data.DataColumn lngenmBillingModelColumn { get { return this.columnlngenmBillingModel; } }
            public global::System.Data.DataColumn lngWFKPortalRegistrationColumn { get { return this.columnlngWFKPortalRegistration; } }
            public global::System.Data.DataColumn lngenmApprenticeLevyClaimStatusColumn { get { return this.columnlngenmApprenticeLevyClaimStatus; } }
            public global::System.Data.DataColumn dblApprenticeLevyAllowanceColumn { get { return this.columndblApprenticeLevyAllowance; } }
            public global::System.Data.DataColumn dblBFApprenticeLevyPaidColumn { get { return this.columndblBFApprenticeLevyPaid; } }
            public global::System.Data.DataColumn lngApprenticeLevyBFPeriodColumn { get { return this.columnlngApprenticeLevyBFPeriod; } }
            public global::System.Data.DataColumn blnAERedeclarationOfComplianceSubmittedColumn { get { return this.columnblnAERedeclarationOfComplianceSubmitted; } }
            public global::System.Data.DataColumn dblInvoiceDiscountAmountColumn { get { return this.columndblInvoiceDiscountAmount; } }
            public global::System.Data.DataColumn blnBasicPlusHolidayInUmbrellaEarningsColumn { get { return this.columnblnBasicPlusHolidayInUmbrellaEarnings; } }
            public global::System.Data.DataColumn dblApprenticeLevyOverrideColumn { get { return this.columndblApprenticeLevyOverride; } }
            public global::System.Data.DataColumn dblApprenticeLevyAllowanceOverrideColumn { get { return this.columndblApprenticeLevyAllowanceOverride; } }
            public global::System.Data.DataColumn lngenmInvoiceDateOptionColumn { get { return this.columnlngenmInvoiceDateOption; } }
            public global::System.Data.DataColumn strBACSReferenceColumn { get { return this.columnstrBACSReference; } }
            public global::System.Data.DataColumn lngenmPortalSynchronisationColumn { get { return this.columnlngenmPortalSynchronisation; } }
            public global::System.Data.DataColumn lngenmEmployeePortalAccessColumn { get { return this.columnlngenmEmployeePortalAccess; } }
            public global::System.Data.DataColumn lngenmEmployeePayslipReleaseTimingColumn { get { return this.columnlngenmEmployeePayslipReleaseTiming; } }
            public global::System.Data.DataColumn lngenmEmployeeP60ReleaseTimingColumn { get { return this.columnlngenmEmployeeP60ReleaseTiming; } }
            public global::System.Data.DataColumn lngenmEmployeeP45ReleaseTimingColumn { get { return this.columnlngenmEmployeeP45ReleaseTiming; } }
            public global::System.Data.DataColumn lngenmPayslipTypeColumn { get { return this.columnlngenmPayslipType; } }
            public global::System.Data.DataColumn lngenmCompanyPortalAccessColumn { get { return this.columnlngenmCompanyPortalAccess; } }
            public global::System.Data.DataColumn lngenmAllowCompanyToSetRemittancePaidColumn { get { return this.columnlngenmAllowCompanyToSetRemittancePaid; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyRow this[int index] { get { return ((tblCompanyRow)(this.Rows[index])); } }

            public tblCompanyRow NewtblCompanyRow() { return ((tblCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyRow); }
        }

        public partial class tblCompanyRow : global::System.Data.DataRow {
            private tblCompanyDataTable tabletblCompany;

            internal tblCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompany = ((tblCompanyDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngPKCompanyColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKBankAccountColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKLUBACSFileFormat {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUBACSFileFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUBACSFileFormat' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUBACSFileFormatColumn] = value; }
            }

            public int lngFKContact {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContact' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKContactColumn] = value; }
            }

            public int lngFKPayslipReport {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKPayslipReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayslipReport' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKPayslipReportColumn] = value; }
            }

            public string strGLCode {
                get {
                    try { return ((string)(this[this.tabletblCompany.strGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLCode' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strGLCodeColumn] = value; }
            }

            public int lngGLCodeCompanyLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeCompanyLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeCompanyLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeCompanyLengthColumn] = value; }
            }

            public int lngGLCodeDivisionLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeDivisionLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDivisionLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeDivisionLengthColumn] = value; }
            }

            public int lngGLCodeDepartmentLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeDepartmentLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDepartmentLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeDepartmentLengthColumn] = value; }
            }

            public int lngGLCodeLocationLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeLocationLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeLocationLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeLocationLengthColumn] = value; }
            }

            public int lngGLCodeEventLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeEventLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeEventLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeEventLengthColumn] = value; }
            }

            public int lngGLCodeCompanyPosition {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeCompanyPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeCompanyPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeCompanyPositionColumn] = value; }
            }

            public int lngGLCodeDivisionPosition {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeDivisionPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDivisionPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeDivisionPositionColumn] = value; }
            }

            public int lngGLCodeDepartmentPosition {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeDepartmentPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDepartmentPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeDepartmentPositionColumn] = value; }
            }

            public int lngGLCodeLocationPosition {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeLocationPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeLocationPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeLocationPositionColumn] = value; }
            }

            public int lngGLCodeEventPosition {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGLCodeEventPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeEventPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGLCodeEventPositionColumn] = value; }
            }

            public string strVPCompanyRef {
                get {
                    try { return ((string)(this[this.tabletblCompany.strVPCompanyRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVPCompanyRef' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strVPCompanyRefColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCompanyNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblCompany.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCountryColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strPhoneNumberColumn] = value; }
            }

            public string strTaxRef {
                get {
                    try { return ((string)(this[this.tabletblCompany.strTaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxRef' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strTaxRefColumn] = value; }
            }

            public string strAutoPayRef {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoPayRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoPayRef' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoPayRefColumn] = value; }
            }

            public string strAutoPayAcNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoPayAcNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoPayAcNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoPayAcNoColumn] = value; }
            }

            public string strAutoPayCustomerNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoPayCustomerNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoPayCustomerNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoPayCustomerNumberColumn] = value; }
            }

            public bool blnDepartment {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDepartment' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDepartmentColumn] = value; }
            }

            public bool blnDivision {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDivision' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDivisionColumn] = value; }
            }

            public bool blnLocation {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLocation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnLocationColumn] = value; }
            }

            public int lngViewByDepartment {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngViewByDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngViewByDepartment' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngViewByDepartmentColumn] = value; }
            }

            public int lngViewByDivision {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngViewByDivisionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngViewByDivision' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngViewByDivisionColumn] = value; }
            }

            public int lngViewByLocation {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngViewByLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngViewByLocation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngViewByLocationColumn] = value; }
            }

            public int lngNICMethod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNICMethod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngNICMethodColumn] = value; }
            }

            public int lngCalculationType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngCalculationTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCalculationType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngCalculationTypeColumn] = value; }
            }

            public bool blnSERelief {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSEReliefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSERelief' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSEReliefColumn] = value; }
            }

            public bool blnForenamesOnPayslip {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnForenamesOnPayslipColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForenamesOnPayslip' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnForenamesOnPayslipColumn] = value; }
            }

            public bool blnDisplayForenames {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDisplayForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisplayForenames' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDisplayForenamesColumn] = value; }
            }

            public bool blnShowPayMethod {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowPayMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowPayMethod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowPayMethodColumn] = value; }
            }

            public bool blnPrintZeroNetPay {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPrintZeroNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintZeroNetPay' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPrintZeroNetPayColumn] = value; }
            }

            public string strEOYPermit {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYPermitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYPermit' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYPermitColumn] = value; }
            }

            public double dblRounding {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblRoundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRounding' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblRoundingColumn] = value; }
            }

            public int lngStaffNoLength {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngStaffNoLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStaffNoLength' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngStaffNoLengthColumn] = value; }
            }

            public bool blnPayPeriodsAccepted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPayPeriodsAcceptedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayPeriodsAccepted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPayPeriodsAcceptedColumn] = value; }
            }

            public bool blnClosed {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnClosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnClosed' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnClosedColumn] = value; }
            }

            public bool blnLocked {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLocked' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnLockedColumn] = value; }
            }

            public bool blnTaxCodesUplifted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnTaxCodesUpliftedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTaxCodesUplifted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnTaxCodesUpliftedColumn] = value; }
            }

            public bool blnPrintSecurityPayslipBoxes {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPrintSecurityPayslipBoxesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintSecurityPayslipBoxes' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPrintSecurityPayslipBoxesColumn] = value; }
            }

            public bool blnSortByStaffNumber {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSortByStaffNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSortByStaffNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSortByStaffNumberColumn] = value; }
            }

            public bool blnSortByStaffName {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSortByStaffNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSortByStaffName' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSortByStaffNameColumn] = value; }
            }

            public bool blnSortByCurrentTaxPeriod {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSortByCurrentTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSortByCurrentTaxPeriod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSortByCurrentTaxPeriodColumn] = value; }
            }

            public bool blnIncludeLeavers {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnIncludeLeaversColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIncludeLeavers' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnIncludeLeaversColumn] = value; }
            }

            public bool blnAlwaysExpandDisplayTree {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAlwaysExpandDisplayTreeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAlwaysExpandDisplayTree' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAlwaysExpandDisplayTreeColumn] = value; }
            }

            public int lngMigrationToNextTaxYear {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngMigrationToNextTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMigrationToNextTaxYear' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngMigrationToNextTaxYearColumn] = value; }
            }

            public bool blnSinglePayslipPerPage {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSinglePayslipPerPageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSinglePayslipPerPage' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSinglePayslipPerPageColumn] = value; }
            }

            public bool blnShowBACSHeader {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowBACSHeaderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowBACSHeader' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowBACSHeaderColumn] = value; }
            }

            public int lngSchemeType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSchemeType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngSchemeTypeColumn] = value; }
            }

            public string strECON {
                get {
                    try { return ((string)(this[this.tabletblCompany.strECONColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strECON' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strECONColumn] = value; }
            }

            public string strECONSuffix {
                get {
                    try { return ((string)(this[this.tabletblCompany.strECONSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strECONSuffix' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strECONSuffixColumn] = value; }
            }

            public int lngECONSchemeType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngECONSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSchemeType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngECONSchemeTypeColumn] = value; }
            }

            public global::System.DateTime dtmLockedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmLockedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLockedDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmLockedDateColumn] = value; }
            }

            public string strLockedBy {
                get {
                    try { return ((string)(this[this.tabletblCompany.strLockedByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLockedBy' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strLockedByColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmCreationDateColumn] = value; }
            }

            public global::System.DateTime dtmModificationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmModificationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModificationDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmModificationDateColumn] = value; }
            }

            public string strBACSDefaultPath {
                get {
                    try { return ((string)(this[this.tabletblCompany.strBACSDefaultPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSDefaultPath' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strBACSDefaultPathColumn] = value; }
            }

            public bool blnShowHolidayPay {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowHolidayPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowHolidayPay' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowHolidayPayColumn] = value; }
            }

            public bool blnShowEmployersPension {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowEmployersPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowEmployersPension' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowEmployersPensionColumn] = value; }
            }

            public bool blnPrintSalutation {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPrintSalutationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintSalutation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPrintSalutationColumn] = value; }
            }

            public bool blnSuppressTitles {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSuppressTitlesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressTitles' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSuppressTitlesColumn] = value; }
            }

            public bool blnShowAddressOnPayrollLabels {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowAddressOnPayrollLabelsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowAddressOnPayrollLabels' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowAddressOnPayrollLabelsColumn] = value; }
            }

            public bool blnPayifNoHours {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPayifNoHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayifNoHours' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPayifNoHoursColumn] = value; }
            }

            public double dblHolidayGPPer {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblHolidayGPPerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayGPPer' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblHolidayGPPerColumn] = value; }
            }

            public double dblGrossPayLimit {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblGrossPayLimitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossPayLimit' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblGrossPayLimitColumn] = value; }
            }

            public int lngTreeViewDisplayOrder {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngTreeViewDisplayOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTreeViewDisplayOrder' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngTreeViewDisplayOrderColumn] = value; }
            }

            public bool blnShowHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowHolidayCredits' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowHolidayCreditsColumn] = value; }
            }

            public string strRemittersNarrative {
                get {
                    try { return ((string)(this[this.tabletblCompany.strRemittersNarrativeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRemittersNarrative' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strRemittersNarrativeColumn] = value; }
            }

            public string strBeneficiaryNarrative {
                get {
                    try { return ((string)(this[this.tabletblCompany.strBeneficiaryNarrativeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryNarrative' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strBeneficiaryNarrativeColumn] = value; }
            }

            public bool blnPageThrowSections {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPageThrowSectionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPageThrowSections' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPageThrowSectionsColumn] = value; }
            }

            public bool blnSupressSupercededP11 {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSupressSupercededP11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSupressSupercededP11' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSupressSupercededP11Column] = value; }
            }

            public bool blnParallelRun {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnParallelRunColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnParallelRun' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnParallelRunColumn] = value; }
            }

            public bool blnBacsReportIncOpenedEmp {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnBacsReportIncOpenedEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBacsReportIncOpenedEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnBacsReportIncOpenedEmpColumn] = value; }
            }

            public global::System.DateTime dtmGoLiveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmGoLiveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmGoLiveDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmGoLiveDateColumn] = value; }
            }

            public int lngFKTaxDistrict {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTaxDistrict' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKTaxDistrictColumn] = value; }
            }

            public string strCompanyGLCode {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCompanyGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyGLCode' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCompanyGLCodeColumn] = value; }
            }

            public bool blnDisableHolCreditWarning {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDisableHolCreditWarningColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisableHolCreditWarning' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDisableHolCreditWarningColumn] = value; }
            }

            public bool blnCalcAuditNINetRebate {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnCalcAuditNINetRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalcAuditNINetRebate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnCalcAuditNINetRebateColumn] = value; }
            }

            public bool blnSuppressTitleShading {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSuppressTitleShadingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressTitleShading' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSuppressTitleShadingColumn] = value; }
            }

            public bool blnHolCreditsIncStatPayments {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnHolCreditsIncStatPaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolCreditsIncStatPayments' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnHolCreditsIncStatPaymentsColumn] = value; }
            }

            public string strSenderId {
                get {
                    try { return ((string)(this[this.tabletblCompany.strSenderIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSenderId' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strSenderIdColumn] = value; }
            }

            public string strAuthenicationValue {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAuthenicationValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAuthenicationValue' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAuthenicationValueColumn] = value; }
            }

            public string strP14UniqueID {
                get {
                    try { return ((string)(this[this.tabletblCompany.strP14UniqueIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP14UniqueID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strP14UniqueIDColumn] = value; }
            }

            public bool blnEOYAccepted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEOYAcceptedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEOYAccepted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEOYAcceptedColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strClientNumberColumn] = value; }
            }

            public int lngCompanyIndex {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngCompanyIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCompanyIndex' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngCompanyIndexColumn] = value; }
            }

            public int lngAverageHoursPeriod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngAverageHoursPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAverageHoursPeriod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngAverageHoursPeriodColumn] = value; }
            }

            public int lngFontSize {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFontSizeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFontSize' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFontSizeColumn] = value; }
            }

            public bool blnShowEeCostIRRem {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowEeCostIRRemColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowEeCostIRRem' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowEeCostIRRemColumn] = value; }
            }

            public bool blnEmployeePayAdvice {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEmployeePayAdviceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeePayAdvice' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEmployeePayAdviceColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKSectionColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailAddressColumn] = value; }
            }

            public string strAccountOfficeRef {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAccountOfficeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountOfficeRef' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAccountOfficeRefColumn] = value; }
            }

            public string strAccountOffice {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAccountOfficeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountOffice' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAccountOfficeColumn] = value; }
            }

            public string strEmailPassword {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailPassword' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailPasswordColumn] = value; }
            }

            public global::System.DateTime dtmCessationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmCessationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCessationDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmCessationDateColumn] = value; }
            }

            public bool blnFBI2Registered {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnFBI2RegisteredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFBI2Registered' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnFBI2RegisteredColumn] = value; }
            }

            public bool blnCHAPSAdviceIndicator {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnCHAPSAdviceIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCHAPSAdviceIndicator' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnCHAPSAdviceIndicatorColumn] = value; }
            }

            public string strCHAPSPaymentNarrative {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCHAPSPaymentNarrativeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCHAPSPaymentNarrative' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCHAPSPaymentNarrativeColumn] = value; }
            }

            public string strEOYCorreleationID {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYCorreleationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYCorreleationID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYCorreleationIDColumn] = value; }
            }

            public string strEOYStatus {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYStatusColumn] = value; }
            }

            public string strEOYP35PartCorreleationID {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP35PartCorreleationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP35PartCorreleationID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP35PartCorreleationIDColumn] = value; }
            }

            public string strEOYP35PartStatus {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP35PartStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP35PartStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP35PartStatusColumn] = value; }
            }

            public string strEOYP14PartCorreleationID {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP14PartCorreleationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP14PartCorreleationID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP14PartCorreleationIDColumn] = value; }
            }

            public string strEOYP14PartStatus {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP14PartStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP14PartStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP14PartStatusColumn] = value; }
            }

            public string strEOYError {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYError' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYErrorColumn] = value; }
            }

            public string strEOYP35PartError {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP35PartErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP35PartError' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP35PartErrorColumn] = value; }
            }

            public string strEOYP14PartError {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEOYP14PartErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP14PartError' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEOYP14PartErrorColumn] = value; }
            }

            public bool blnYTDIRRem {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnYTDIRRemColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnYTDIRRem' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnYTDIRRemColumn] = value; }
            }

            public string strUserDefinedLabel1 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strUserDefinedLabel1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel1' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strUserDefinedLabel1Column] = value; }
            }

            public string strUserDefinedLabel2 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strUserDefinedLabel2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel2' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strUserDefinedLabel2Column] = value; }
            }

            public string strUserDefinedLabel3 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strUserDefinedLabel3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel3' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strUserDefinedLabel3Column] = value; }
            }

            public string strUserDefinedLabel4 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strUserDefinedLabel4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel4' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strUserDefinedLabel4Column] = value; }
            }

            public string strUserDefinedLabel5 {
                get {
                    try { return ((string)(this[this.tabletblCompany.strUserDefinedLabel5Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLabel5' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strUserDefinedLabel5Column] = value; }
            }

            public int lngFKCompanyExtension {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKCompanyExtensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompanyExtension' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKCompanyExtensionColumn] = value; }
            }

            public bool blnWindowedOHPZ1 {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnWindowedOHPZ1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWindowedOHPZ1' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnWindowedOHPZ1Column] = value; }
            }

            public string strLogoLocation {
                get {
                    try { return ((string)(this[this.tabletblCompany.strLogoLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLogoLocation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strLogoLocationColumn] = value; }
            }

            public byte[] imgLogo {
                get {
                    try { return ((byte[])(this[this.tabletblCompany.imgLogoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'imgLogo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.imgLogoColumn] = value; }
            }

            public string strCoRegNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCoRegNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCoRegNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCoRegNoColumn] = value; }
            }

            public string strVATNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strVATNoColumn] = value; }
            }

            public string strAccountNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAccountNoColumn] = value; }
            }

            public bool blnPrePrintedStationary {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPrePrintedStationaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrePrintedStationary' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPrePrintedStationaryColumn] = value; }
            }

            public bool blnNonDisclosure {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnNonDisclosureColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNonDisclosure' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnNonDisclosureColumn] = value; }
            }

            public int lngNextInvoiceNo {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngNextInvoiceNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNextInvoiceNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngNextInvoiceNoColumn] = value; }
            }

            public string strPaymentTerms {
                get {
                    try { return ((string)(this[this.tabletblCompany.strPaymentTermsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaymentTerms' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strPaymentTermsColumn] = value; }
            }

            public string strInvoiceSchedule {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvoiceScheduleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceSchedule' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvoiceScheduleColumn] = value; }
            }

            public string strInvoiceTemplate {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvoiceTemplateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceTemplate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvoiceTemplateColumn] = value; }
            }

            public int lngInvoiceLines {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngInvoiceLinesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceLines' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngInvoiceLinesColumn] = value; }
            }

            public string strInvCellEmployeeNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellEmployeeNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellEmployeeNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellEmployeeNoColumn] = value; }
            }

            public string strInvCellEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellEmployeeName' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellEmployeeNameColumn] = value; }
            }

            public string strInvCellPosition {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellPosition' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellPositionColumn] = value; }
            }

            public string strInvCellDescription {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellDescription' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellDescriptionColumn] = value; }
            }

            public string strInvCellRate {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellRate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellRateColumn] = value; }
            }

            public string strInvCellHours {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellHours' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellHoursColumn] = value; }
            }

            public string strInvCellValue {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellValue' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellValueColumn] = value; }
            }

            public string strInvCellReference {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellReference' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellReferenceColumn] = value; }
            }

            public string strInvCellCoRegNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellCoRegNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellCoRegNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellCoRegNoColumn] = value; }
            }

            public string strInvCellVATNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellVATNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellVATNoColumn] = value; }
            }

            public string strInvCellInvoiceNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellInvoiceNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellInvoiceNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellInvoiceNoColumn] = value; }
            }

            public string strInvCellInvoiceDate {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellInvoiceDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellInvoiceDateColumn] = value; }
            }

            public string strInvCellPONumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellPONumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellPONumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellPONumberColumn] = value; }
            }

            public string strInvCellAccountNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellAccountNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellAccountNoColumn] = value; }
            }

            public string strInvCellPaymentTerms {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellPaymentTermsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellPaymentTerms' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellPaymentTermsColumn] = value; }
            }

            public string strInvCellLogo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellLogoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellLogo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellLogoColumn] = value; }
            }

            public string strInvCellTotalNet {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellTotalNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellTotalNet' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellTotalNetColumn] = value; }
            }

            public string strInvCellTotalVAT {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellTotalVATColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellTotalVAT' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellTotalVATColumn] = value; }
            }

            public string strInvCellInvoiceTotal {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellInvoiceTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellInvoiceTotal' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellInvoiceTotalColumn] = value; }
            }

            public int lngInvoiceDetailStartRow {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngInvoiceDetailStartRowColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceDetailStartRow' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngInvoiceDetailStartRowColumn] = value; }
            }

            public string strInvCellInvoiceHeading {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellInvoiceHeadingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellInvoiceHeading' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellInvoiceHeadingColumn] = value; }
            }

            public string strInvoiceFolder {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvoiceFolderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceFolder' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvoiceFolderColumn] = value; }
            }

            public string strInvCellCustomerAddress {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvCellCustomerAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvCellCustomerAddress' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvCellCustomerAddressColumn] = value; }
            }

            public bool blnSuppressTreeView {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSuppressTreeViewColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressTreeView' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSuppressTreeViewColumn] = value; }
            }

            public string strSubmissionSerialNo {
                get {
                    try { return ((string)(this[this.tabletblCompany.strSubmissionSerialNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubmissionSerialNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strSubmissionSerialNoColumn] = value; }
            }

            public int lngCompanyBacsNo {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngCompanyBacsNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCompanyBacsNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngCompanyBacsNoColumn] = value; }
            }

            public bool blnShowERNI {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowERNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowERNI' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowERNIColumn] = value; }
            }

            public bool blnAllowHolAccRelease {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAllowHolAccReleaseColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAllowHolAccRelease' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAllowHolAccReleaseColumn] = value; }
            }

            public string strTemplateRef {
                get {
                    try { return ((string)(this[this.tabletblCompany.strTemplateRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTemplateRef' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strTemplateRefColumn] = value; }
            }

            public int lngGALRALIACompanyDatabaseID {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngGALRALIACompanyDatabaseIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGALRALIACompanyDatabaseID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngGALRALIACompanyDatabaseIDColumn] = value; }
            }

            public int lngBasicPayAdjustment {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngBasicPayAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicPayAdjustment' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngBasicPayAdjustmentColumn] = value; }
            }

            public bool blnThreePartP45Stat {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnThreePartP45StatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnThreePartP45Stat' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnThreePartP45StatColumn] = value; }
            }

            public int lngBacsPaymentType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngBacsPaymentTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBacsPaymentType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngBacsPaymentTypeColumn] = value; }
            }

            public bool blnExcludeOnHold {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnExcludeOnHoldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExcludeOnHold' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnExcludeOnHoldColumn] = value; }
            }

            public bool blnShowErsNIEarnOnCalcAudit {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnShowErsNIEarnOnCalcAuditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowErsNIEarnOnCalcAudit' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnShowErsNIEarnOnCalcAuditColumn] = value; }
            }

            public bool blnPrintBoxesOnMasterMailer {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPrintBoxesOnMasterMailerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintBoxesOnMasterMailer' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPrintBoxesOnMasterMailerColumn] = value; }
            }

            public bool blnBankOfAmericaFormat {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnBankOfAmericaFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBankOfAmericaFormat' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnBankOfAmericaFormatColumn] = value; }
            }

            public string strCMECReference {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCMECReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCMECReference' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCMECReferenceColumn] = value; }
            }

            public bool blnDEOFormat {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDEOFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDEOFormat' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDEOFormatColumn] = value; }
            }

            public bool blnEncryptemail {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEncryptemailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEncryptemail' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEncryptemailColumn] = value; }
            }

            public bool blnSuppressAddressOPHZ {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSuppressAddressOPHZColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressAddressOPHZ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSuppressAddressOPHZColumn] = value; }
            }

            public string strAPACSBACSNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAPACSBACSNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAPACSBACSNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAPACSBACSNumberColumn] = value; }
            }

            public string strAutoReportsFolder {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoReportsFolderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoReportsFolder' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoReportsFolderColumn] = value; }
            }

            public bool blnEmailPayslipToEmp {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEmailPayslipToEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmailPayslipToEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEmailPayslipToEmpColumn] = value; }
            }

            public string strPayFreqMigrated {
                get {
                    try { return ((string)(this[this.tabletblCompany.strPayFreqMigratedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFreqMigrated' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strPayFreqMigratedColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSalariedColumn] = value; }
            }

            public int lngTargetPK {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngTargetPKColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTargetPK' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngTargetPKColumn] = value; }
            }

            public bool blnRTIEnabled {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnRTIEnabledColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTIEnabled' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnRTIEnabledColumn] = value; }
            }

            public bool blnBACSTELIP {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnBACSTELIPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSTELIP' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnBACSTELIPColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKRTILogColumn] = value; }
            }

            public bool blnRTIOnboarded {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnRTIOnboardedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnRTIOnboarded' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnRTIOnboardedColumn] = value; }
            }

            public bool blnFinalSubmissionSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnFinalSubmissionSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFinalSubmissionSubmitted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnFinalSubmissionSubmittedColumn] = value; }
            }

            public bool blnIrregularPayment {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnIrregularPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIrregularPayment' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnIrregularPaymentColumn] = value; }
            }

            public string strNormalHoursWorked {
                get {
                    try { return ((string)(this[this.tabletblCompany.strNormalHoursWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNormalHoursWorked' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strNormalHoursWorkedColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnHolidayHoursColumn] = value; }
            }

            public double dblHolsAllowance {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblHolsAllowanceColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUPaymentMethodColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblPayRateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblStdHoursColumn] = value; }
            }

            public int lngFKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPensionSchemeType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUPensionSchemeTypeColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUNICodeColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKPensionFundColumn] = value; }
            }

            public string strFaxNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strFaxNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFaxNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strFaxNumberColumn] = value; }
            }

            public string strWebsite {
                get {
                    try { return ((string)(this[this.tabletblCompany.strWebsiteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWebsite' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strWebsiteColumn] = value; }
            }

            public bool blnHMRCPaymentQuarterly {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnHMRCPaymentQuarterlyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHMRCPaymentQuarterly' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnHMRCPaymentQuarterlyColumn] = value; }
            }

            public string strWorkTimes {
                get {
                    try { return ((string)(this[this.tabletblCompany.strWorkTimesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorkTimes' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strWorkTimesColumn] = value; }
            }

            public string strQuarterlyRptText {
                get {
                    try { return ((string)(this[this.tabletblCompany.strQuarterlyRptTextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strQuarterlyRptText' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strQuarterlyRptTextColumn] = value; }
            }

            public string strQuartRptModified {
                get {
                    try { return ((string)(this[this.tabletblCompany.strQuartRptModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strQuartRptModified' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strQuartRptModifiedColumn] = value; }
            }

            public string strSignature {
                get {
                    try { return ((string)(this[this.tabletblCompany.strSignatureColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSignature' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strSignatureColumn] = value; }
            }

            public bool blnPayDirect {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPayDirectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayDirect' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPayDirectColumn] = value; }
            }

            public double dblTotalDue {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblTotalDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalDue' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblTotalDueColumn] = value; }
            }

            public double dblEOYTotalSSPRecovery {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblEOYTotalSSPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEOYTotalSSPRecovery' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblEOYTotalSSPRecoveryColumn] = value; }
            }

            public string strFooter {
                get {
                    try { return ((string)(this[this.tabletblCompany.strFooterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFooter' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strFooterColumn] = value; }
            }

            public int lngFKContactBureau {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKContactBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContactBureau' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKContactBureauColumn] = value; }
            }

            public bool blnTotalLinesOnUmbrella {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnTotalLinesOnUmbrellaColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTotalLinesOnUmbrella' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnTotalLinesOnUmbrellaColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmDutyStartColumn] = value; }
            }

            public global::System.DateTime dtmDBPasingEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmDBPasingEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDBPasingEnd' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmDBPasingEndColumn] = value; }
            }

            public int lngWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngWeeklyPostponementColumn] = value; }
            }

            public int lngTwoWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngTwoWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngTwoWeeklyPostponementColumn] = value; }
            }

            public int lngFourWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFourWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFourWeeklyPostponementColumn] = value; }
            }

            public int lngMonthlyPostponement {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngMonthlyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngMonthlyPostponementColumn] = value; }
            }

            public int lngEASNumberOfParts {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEASNumberOfPartsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEASNumberOfParts' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEASNumberOfPartsColumn] = value; }
            }

            public string strEASUniquePartID {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEASUniquePartIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEASUniquePartID' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEASUniquePartIDColumn] = value; }
            }

            public global::System.DateTime dtmEPSInactivityDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmEPSInactivityDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEPSInactivityDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmEPSInactivityDateColumn] = value; }
            }

            public int lngAnnualTaxMonth {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngAnnualTaxMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAnnualTaxMonth' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngAnnualTaxMonthColumn] = value; }
            }

            public int lngHMRCPayment {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngHMRCPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHMRCPayment' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngHMRCPaymentColumn] = value; }
            }

            public bool blnSplitPAYEScheme {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnSplitPAYESchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSplitPAYEScheme' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnSplitPAYESchemeColumn] = value; }
            }

            public bool blnOnePageCalcAuditReport {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnOnePageCalcAuditReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOnePageCalcAuditReport' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnOnePageCalcAuditReportColumn] = value; }
            }

            public bool blnForiegnTaxDeduction {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnForiegnTaxDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForiegnTaxDeduction' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnForiegnTaxDeductionColumn] = value; }
            }

            public int lngFKAdditionDeductionForiegnTax {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKAdditionDeductionForiegnTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAdditionDeductionForiegnTax' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKAdditionDeductionForiegnTaxColumn] = value; }
            }

            public bool blnAllowTalmevikToAssessWorkers {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAllowTalmevikToAssessWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAllowTalmevikToAssessWorkers' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAllowTalmevikToAssessWorkersColumn] = value; }
            }

            public int lngFKAEPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKAEPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEPensionSchemeType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKAEPensionSchemeTypeColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmThreeYearAnniversaryColumn] = value; }
            }

            public bool blnStagingAssesmentRun {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnStagingAssesmentRunColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStagingAssesmentRun' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnStagingAssesmentRunColumn] = value; }
            }

            public int lngEmploymentAllowance {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEmploymentAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEmploymentAllowance' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEmploymentAllowanceColumn] = value; }
            }

            public string strCOTAXUTR {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCOTAXUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCOTAXUTR' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCOTAXUTRColumn] = value; }
            }

            public string strSAUTR {
                get {
                    try { return ((string)(this[this.tabletblCompany.strSAUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSAUTR' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strSAUTRColumn] = value; }
            }

            public int lngFKBankAccountHMRC {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKBankAccountHMRCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccountHMRC' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKBankAccountHMRCColumn] = value; }
            }

            public bool blnUseBankForHMRCREpayments {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnUseBankForHMRCREpaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUseBankForHMRCREpayments' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnUseBankForHMRCREpaymentsColumn] = value; }
            }

            public bool blnBankAccountDetailsSentToHMRC {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnBankAccountDetailsSentToHMRCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBankAccountDetailsSentToHMRC' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnBankAccountDetailsSentToHMRCColumn] = value; }
            }

            public global::System.DateTime dtmEmpAllowSubmissionDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmEmpAllowSubmissionDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEmpAllowSubmissionDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmEmpAllowSubmissionDateColumn] = value; }
            }

            public bool blnMicroEmployerTempRelaxation {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnMicroEmployerTempRelaxationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMicroEmployerTempRelaxation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnMicroEmployerTempRelaxationColumn] = value; }
            }

            public bool blnPostponeAssessonStaging {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPostponeAssessonStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponeAssessonStaging' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPostponeAssessonStagingColumn] = value; }
            }

            public bool blnPostponeNewEmployees {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPostponeNewEmployeesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponeNewEmployees' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPostponeNewEmployeesColumn] = value; }
            }

            public bool blnEnableEJPostponement {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEnableEJPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEnableEJPostponement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEnableEJPostponementColumn] = value; }
            }

            public bool blnPRPalignedToTaxperiod {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnPRPalignedToTaxperiodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPRPalignedToTaxperiod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnPRPalignedToTaxperiodColumn] = value; }
            }

            public bool blnProRataAgreement {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnProRataAgreementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProRataAgreement' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnProRataAgreementColumn] = value; }
            }

            public global::System.DateTime dtmDelayAssessmentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmDelayAssessmentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDelayAssessmentDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmDelayAssessmentDateColumn] = value; }
            }

            public int lngWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponementNewEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngTwoWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngTwoWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponementNewEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngTwoWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngFourWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFourWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponementNewEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFourWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngMonthlyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngMonthlyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponementNewEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngMonthlyPostponementNewEmpColumn] = value; }
            }

            public int lngPostponeAllNewEmps {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngPostponeAllNewEmpsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPostponeAllNewEmps' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngPostponeAllNewEmpsColumn] = value; }
            }

            public int lngWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponementEJ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngWeeklyPostponementEJColumn] = value; }
            }

            public int lngTwoWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngTwoWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponementEJ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngTwoWeeklyPostponementEJColumn] = value; }
            }

            public int lngFourWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFourWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponementEJ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFourWeeklyPostponementEJColumn] = value; }
            }

            public int lngMonthlyPostponementEJ {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngMonthlyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponementEJ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngMonthlyPostponementEJColumn] = value; }
            }

            public int lngPostponeAllEJs {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngPostponeAllEJsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPostponeAllEJs' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngPostponeAllEJsColumn] = value; }
            }

            public bool blnDefineOwnPostponementOnStaging {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnDefineOwnPostponementOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefineOwnPostponementOnStaging' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnDefineOwnPostponementOnStagingColumn] = value; }
            }

            public bool blnWholeMonthPostponementOnNewEmp {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnWholeMonthPostponementOnNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWholeMonthPostponementOnNewEmp' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnWholeMonthPostponementOnNewEmpColumn] = value; }
            }

            public bool blnWholeMonthPostponementOnEJ {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnWholeMonthPostponementOnEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWholeMonthPostponementOnEJ' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnWholeMonthPostponementOnEJColumn] = value; }
            }

            public int lngEffectiveDateOption {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEffectiveDateOptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEffectiveDateOption' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEffectiveDateOptionColumn] = value; }
            }

            public int lngEmailDeliveryMethodEnum {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEmailDeliveryMethodEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEmailDeliveryMethodEnum' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEmailDeliveryMethodEnumColumn] = value; }
            }

            public string strEmailSmtpServer {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailSmtpServerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSmtpServer' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailSmtpServerColumn] = value; }
            }

            public int lngEmailSmtpPortNo {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEmailSmtpPortNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEmailSmtpPortNo' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEmailSmtpPortNoColumn] = value; }
            }

            public string strEmailLoginName {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailLoginNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailLoginName' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailLoginNameColumn] = value; }
            }

            public string strEmailLoginPassword {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailLoginPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailLoginPassword' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailLoginPasswordColumn] = value; }
            }

            public string strEmailSenderName {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailSenderNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSenderName' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailSenderNameColumn] = value; }
            }

            public double dblBFEmpAllowance {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblBFEmpAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFEmpAllowance' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblBFEmpAllowanceColumn] = value; }
            }

            public int lngEASetAndEPSSubmittedPeriod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEASetAndEPSSubmittedPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEASetAndEPSSubmittedPeriod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEASetAndEPSSubmittedPeriodColumn] = value; }
            }

            public bool blnEmailSmtpSSL {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEmailSmtpSSLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmailSmtpSSL' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEmailSmtpSSLColumn] = value; }
            }

            public string strEmailSenderAddress {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailSenderAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSenderAddress' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailSenderAddressColumn] = value; }
            }

            public global::System.DateTime dtmLastDateOfReportedInactivity {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmLastDateOfReportedInactivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastDateOfReportedInactivity' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmLastDateOfReportedInactivityColumn] = value; }
            }

            public string strEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSubject' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailSubjectColumn] = value; }
            }

            public string strEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblCompany.strEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailMessage' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strEmailMessageColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmPortalStatusColumn] = value; }
            }

            public long lngWPKCompany {
                get {
                    try { return ((long)(this[this.tabletblCompany.lngWPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKCompany' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngWPKCompanyColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngEABroughtForwardPeriod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngEABroughtForwardPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEABroughtForwardPeriod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngEABroughtForwardPeriodColumn] = value; }
            }

            public bool blnAEActionPlanCreated {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAEActionPlanCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEActionPlanCreated' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAEActionPlanCreatedColumn] = value; }
            }

            public bool blnAECostAnalysisProduced {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAECostAnalysisProducedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAECostAnalysisProduced' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAECostAnalysisProducedColumn] = value; }
            }

            public bool blnAEEmployerDataVerified {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAEEmployerDataVerifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEEmployerDataVerified' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAEEmployerDataVerifiedColumn] = value; }
            }

            public bool blnAEDeclarationOfComplianceSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAEDeclarationOfComplianceSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEDeclarationOfComplianceSubmitted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAEDeclarationOfComplianceSubmittedColumn] = value; }
            }

            public bool blnTalmevikToSubmitAEComms {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnTalmevikToSubmitAECommsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTalmevikToSubmitAEComms' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnTalmevikToSubmitAECommsColumn] = value; }
            }

            public bool blnTalmevikToProduceAELetters {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnTalmevikToProduceAELettersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTalmevikToProduceAELetters' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnTalmevikToProduceAELettersColumn] = value; }
            }

            public string strCompanyEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCompanyEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailSubject' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCompanyEmailSubjectColumn] = value; }
            }

            public string strCompanyEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCompanyEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailMessage' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCompanyEmailMessageColumn] = value; }
            }

            public bool blnNestRetrieveCurrentSetupDetails {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnNestRetrieveCurrentSetupDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNestRetrieveCurrentSetupDetails' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnNestRetrieveCurrentSetupDetailsColumn] = value; }
            }

            public int lngenmMonthlyPayslipDateSetting {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmMonthlyPayslipDateSettingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmMonthlyPayslipDateSetting' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmMonthlyPayslipDateSettingColumn] = value; }
            }

            public int lngDayOfMonth {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngDayOfMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDayOfMonth' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngDayOfMonthColumn] = value; }
            }

            public int lngenmWeekInMonth {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmWeekInMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmWeekInMonth' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmWeekInMonthColumn] = value; }
            }

            public int lngenmDayOfWeek {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmDayOfWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDayOfWeek' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmDayOfWeekColumn] = value; }
            }

            public string strAutoEnrolmentNotes {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoEnrolmentNotesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentNotes' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoEnrolmentNotesColumn] = value; }
            }

            public global::System.DateTime dtmNextThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmNextThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNextThreeYearAnniversary' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmNextThreeYearAnniversaryColumn] = value; }
            }

            public int lngFKLUInvoiceFrequency {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngFKLUInvoiceFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUInvoiceFrequency' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngFKLUInvoiceFrequencyColumn] = value; }
            }

            public int lngenmInvoiceMethod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmInvoiceMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoiceMethod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmInvoiceMethodColumn] = value; }
            }

            public int lngInvoiceDueDays {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngInvoiceDueDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceDueDays' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngInvoiceDueDaysColumn] = value; }
            }

            public int lngenmAutoChaseLevel {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmAutoChaseLevelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAutoChaseLevel' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmAutoChaseLevelColumn] = value; }
            }

            public bool blnVATApplicable {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnVATApplicableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnVATApplicable' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnVATApplicableColumn] = value; }
            }

            public bool blnEnableInvoicing {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnEnableInvoicingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEnableInvoicing' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnEnableInvoicingColumn] = value; }
            }

            public string strInvoicePrefix {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvoicePrefixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoicePrefix' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvoicePrefixColumn] = value; }
            }

            public string strInvoiceSuffix {
                get {
                    try { return ((string)(this[this.tabletblCompany.strInvoiceSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceSuffix' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strInvoiceSuffixColumn] = value; }
            }

            public int lngInvoiceNumberSeed {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngInvoiceNumberSeedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceNumberSeed' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngInvoiceNumberSeedColumn] = value; }
            }

            public int lngenmPayPeriodPRPType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmPayPeriodPRPTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPayPeriodPRPType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmPayPeriodPRPTypeColumn] = value; }
            }

            public string strAutoEnrolmentLetter {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoEnrolmentLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentLetter' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoEnrolmentLetterColumn] = value; }
            }

            public string strAutoEnrolmentInsert {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAutoEnrolmentInsertColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentInsert' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAutoEnrolmentInsertColumn] = value; }
            }

            public string strNonEnrolmentLetter {
                get {
                    try { return ((string)(this[this.tabletblCompany.strNonEnrolmentLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNonEnrolmentLetter' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strNonEnrolmentLetterColumn] = value; }
            }

            public string strPostponementLetter {
                get {
                    try { return ((string)(this[this.tabletblCompany.strPostponementLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostponementLetter' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strPostponementLetterColumn] = value; }
            }

            public global::System.DateTime dtmLastSyncedWithPensionProvider {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmLastSyncedWithPensionProviderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastSyncedWithPensionProvider' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmLastSyncedWithPensionProviderColumn] = value; }
            }

            public global::System.DateTime dtmReEnrolmentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompany.dtmReEnrolmentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmReEnrolmentDate' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dtmReEnrolmentDateColumn] = value; }
            }

            public string strCompaniesHouseNumber {
                get {
                    try { return ((string)(this[this.tabletblCompany.strCompaniesHouseNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompaniesHouseNumber' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strCompaniesHouseNumberColumn] = value; }
            }

            public string strMiraRexLetterCode {
                get {
                    try { return ((string)(this[this.tabletblCompany.strMiraRexLetterCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMiraRexLetterCode' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strMiraRexLetterCodeColumn] = value; }
            }

            public bool blnCompanyAutoEnrolmentSettingsSelected {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnCompanyAutoEnrolmentSettingsSelectedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompanyAutoEnrolmentSettingsSelected' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnCompanyAutoEnrolmentSettingsSelectedColumn] = value; }
            }

            public bool blnQualifyingEarningsConfigured {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnQualifyingEarningsConfiguredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQualifyingEarningsConfigured' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnQualifyingEarningsConfiguredColumn] = value; }
            }

            public int lngenmNetToGrossPensionOperation {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmNetToGrossPensionOperationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmNetToGrossPensionOperation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmNetToGrossPensionOperationColumn] = value; }
            }

            public string strAccountingReference {
                get {
                    try { return ((string)(this[this.tabletblCompany.strAccountingReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountingReference' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strAccountingReferenceColumn] = value; }
            }

            public int lngenmBillingModel {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmBillingModelColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmBillingModel' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmBillingModelColumn] = value; }
            }

            public long lngWFKPortalRegistration {
                get {
                    try { return ((long)(this[this.tabletblCompany.lngWFKPortalRegistrationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKPortalRegistration' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngWFKPortalRegistrationColumn] = value; }
            }

            public int lngenmApprenticeLevyClaimStatus {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmApprenticeLevyClaimStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmApprenticeLevyClaimStatus' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmApprenticeLevyClaimStatusColumn] = value; }
            }

            public double dblApprenticeLevyAllowance {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblApprenticeLevyAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyAllowance' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblApprenticeLevyAllowanceColumn] = value; }
            }

            public double dblBFApprenticeLevyPaid {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblBFApprenticeLevyPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFApprenticeLevyPaid' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblBFApprenticeLevyPaidColumn] = value; }
            }

            public int lngApprenticeLevyBFPeriod {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngApprenticeLevyBFPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngApprenticeLevyBFPeriod' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngApprenticeLevyBFPeriodColumn] = value; }
            }

            public bool blnAERedeclarationOfComplianceSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnAERedeclarationOfComplianceSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAERedeclarationOfComplianceSubmitted' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnAERedeclarationOfComplianceSubmittedColumn] = value; }
            }

            public double dblInvoiceDiscountAmount {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblInvoiceDiscountAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblInvoiceDiscountAmount' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblInvoiceDiscountAmountColumn] = value; }
            }

            public bool blnBasicPlusHolidayInUmbrellaEarnings {
                get {
                    try { return ((bool)(this[this.tabletblCompany.blnBasicPlusHolidayInUmbrellaEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBasicPlusHolidayInUmbrellaEarnings' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.blnBasicPlusHolidayInUmbrellaEarningsColumn] = value; }
            }

            public double dblApprenticeLevyOverride {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblApprenticeLevyOverrideColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyOverride' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblApprenticeLevyOverrideColumn] = value; }
            }

            public double dblApprenticeLevyAllowanceOverride {
                get {
                    try { return ((double)(this[this.tabletblCompany.dblApprenticeLevyAllowanceOverrideColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyAllowanceOverride' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.dblApprenticeLevyAllowanceOverrideColumn] = value; }
            }

            public int lngenmInvoiceDateOption {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmInvoiceDateOptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoiceDateOption' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmInvoiceDateOptionColumn] = value; }
            }

            public string strBACSReference {
                get {
                    try { return ((string)(this[this.tabletblCompany.strBACSReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBACSReference' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.strBACSReferenceColumn] = value; }
            }

            public int lngenmPortalSynchronisation {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmPortalSynchronisationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalSynchronisation' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmPortalSynchronisationColumn] = value; }
            }

            public int lngenmEmployeePortalAccess {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmEmployeePortalAccessColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeePortalAccess' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmEmployeePortalAccessColumn] = value; }
            }

            public int lngenmEmployeePayslipReleaseTiming {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmEmployeePayslipReleaseTimingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeePayslipReleaseTiming' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmEmployeePayslipReleaseTimingColumn] = value; }
            }

            public int lngenmEmployeeP60ReleaseTiming {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmEmployeeP60ReleaseTimingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeeP60ReleaseTiming' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmEmployeeP60ReleaseTimingColumn] = value; }
            }

            public int lngenmEmployeeP45ReleaseTiming {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmEmployeeP45ReleaseTimingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeeP45ReleaseTiming' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmEmployeeP45ReleaseTimingColumn] = value; }
            }

            public int lngenmPayslipType {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmPayslipTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPayslipType' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmPayslipTypeColumn] = value; }
            }

            public int lngenmCompanyPortalAccess {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmCompanyPortalAccessColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmCompanyPortalAccess' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmCompanyPortalAccessColumn] = value; }
            }

            public int lngenmAllowCompanyToSetRemittancePaid {
                get {
                    try { return ((int)(this[this.tabletblCompany.lngenmAllowCompanyToSetRemittancePaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAllowCompanyToSetRemittancePaid' in table 'tblCompany' is DBNull.", e); }
                }
                set { this[this.tabletblCompany.lngenmAllowCompanyToSetRemittancePaidColumn] = value; }
            }
        }

        public delegate void tblCompanyRowChangeEventHandler(object sender, tblCompanyRowChangeEvent e);

        public class tblCompanyRowChangeEvent : global::System.EventArgs {
            private tblCompanyRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public tblCompanyRowChangeEvent(tblCompanyRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public tblCompanyRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
