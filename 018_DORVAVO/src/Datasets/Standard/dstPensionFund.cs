// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionFund : global::System.Data.DataSet {
        private tblPensionFundDataTable tabletblPensionFund;

        public dstPensionFund() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionFundDataTable tblPensionFund { get { return this.tabletblPensionFund; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionFund cln = ((dstPensionFund)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionFund = ((tblPensionFundDataTable)(base.Tables["tblPensionFund"]));
            if ((this.tabletblPensionFund != null)) {
                this.tabletblPensionFund.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionFund";
            this.tabletblPensionFund = new tblPensionFundDataTable();
            base.Tables.Add(this.tabletblPensionFund);
        }

        public partial class tblPensionFundDataTable : global::System.Data.TypedTableBase<tblPensionFundRow> {
            private global::System.Data.DataColumn columnlngPKPensionFund;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKGeneralLedger;
            private global::System.Data.DataColumn columnstrPensionFundName;
            private global::System.Data.DataColumn columnstrSchemeRef;
            private global::System.Data.DataColumn columnstrSCONCOMP;
            private global::System.Data.DataColumn columnstrSCONCOMPSuffix;
            private global::System.Data.DataColumn columnlngSCONCOMPSchemeType;
            private global::System.Data.DataColumn columnstrSCONCOSR;
            private global::System.Data.DataColumn columnstrSCONCOSRSuffix;
            private global::System.Data.DataColumn columnlngSCONCOSRSchemeType;
            private global::System.Data.DataColumn columnblnIRAPP;
            private global::System.Data.DataColumn columnlngECONSCONSelection;
            private global::System.Data.DataColumn columnblnGrossLessBasicRateTax;
            private global::System.Data.DataColumn columnblnHoliday;
            private global::System.Data.DataColumn columndtmLockedDate;
            private global::System.Data.DataColumn columnstrLockedBy;
            private global::System.Data.DataColumn columndtmCreationDate;
            private global::System.Data.DataColumn columndtmModificationDate;
            private global::System.Data.DataColumn columnblnEeGrossLessBasicRateTax;
            private global::System.Data.DataColumn columnblnErGrossLessBasicRateTax;
            private global::System.Data.DataColumn columnblnEeCalcBetweenLELandUAP;
            private global::System.Data.DataColumn columnblnErCalcBetweenLELandUAP;
            private global::System.Data.DataColumn columnblnEeCalcBetweenLELandUEL;
            private global::System.Data.DataColumn columnblnErCalcBetweenLELandUEL;
            private global::System.Data.DataColumn columnblnErPaysEeNIRebate;
            private global::System.Data.DataColumn columndblEePercentage;
            private global::System.Data.DataColumn columndblErPercentage;
            private global::System.Data.DataColumn columnblnEeAboveUEL;
            private global::System.Data.DataColumn columnblnErAboveUEL;
            private global::System.Data.DataColumn columnblnQualifyingScheme;
            private global::System.Data.DataColumn columndblMaximumContribution;
            private global::System.Data.DataColumn columnblnNetPayArrangement;
            private global::System.Data.DataColumn columnblnMaxContribution;
            private global::System.Data.DataColumn columnblnEmployeeCalcBetweenAELowerAndUpper;
            private global::System.Data.DataColumn columnblnErCalcBetweenAELowerAndUpper;
            private global::System.Data.DataColumn columndblMinEEContribution;
            private global::System.Data.DataColumn columndblMinTotalContribution;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columnblnDefaultAEPension;
            private global::System.Data.DataColumn columnlngAEPensionType;
            private global::System.Data.DataColumn columnblnSelfCertified;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columndblErNICReinvestment;
            private global::System.Data.DataColumn columnstrNOWPayCode;
            private global::System.Data.DataColumn columnstrNOWERCode;
            private global::System.Data.DataColumn columnstrNOWSchemeCode;
            private global::System.Data.DataColumn columnblnPapdisFormat;
            private global::System.Data.DataColumn columnlngFKAEGroup;
            private global::System.Data.DataColumn columnlngFKPaymentSource;
            private global::System.Data.DataColumn columnblnUseQEDefinitionForPensionablePay;
            private global::System.Data.DataColumn columnlngWPKPensionFund;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columndtmSchemeSetupSubmissionSent;
            private global::System.Data.DataColumn columnlngAcknowledgementId;
            private global::System.Data.DataColumn columnblnPensionSyncScopeSubmitted;
            private global::System.Data.DataColumn columnblnUsePensionProviderAPI;
            private global::System.Data.DataColumn columnlngFKSchemeSetupSubmissionID;
            private global::System.Data.DataColumn columnlngenmPensionSchemeStatus;
            private global::System.Data.DataColumn columnstrPensionSchemeRegistryNumber;
            private global::System.Data.DataColumn columnlngenmEmployeeReferenceTypeForComms;
            private global::System.Data.DataColumn columnlngWFKCompany;

            public tblPensionFundDataTable() {
                this.TableName = "tblPensionFund";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionFundColumn { get { return this.columnlngPKPensionFund; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKGeneralLedgerColumn { get { return this.columnlngFKGeneralLedger; } }
            public global::System.Data.DataColumn strPensionFundNameColumn { get { return this.columnstrPensionFundName; } }
            public global::System.Data.DataColumn strSchemeRefColumn { get { return this.columnstrSchemeRef; } }
            public global::System.Data.DataColumn strSCONCOMPColumn { get { return this.columnstrSCONCOMP; } }
            public global::System.Data.DataColumn strSCONCOMPSuffixColumn { get { return this.columnstrSCONCOMPSuffix; } }
            public global::System.Data.DataColumn lngSCONCOMPSchemeTypeColumn { get { return this.columnlngSCONCOMPSchemeType; } }
            public global::System.Data.DataColumn strSCONCOSRColumn { get { return this.columnstrSCONCOSR; } }
            public global::System.Data.DataColumn strSCONCOSRSuffixColumn { get { return this.columnstrSCONCOSRSuffix; } }
            public global::System.Data.DataColumn lngSCONCOSRSchemeTypeColumn { get { return this.columnlngSCONCOSRSchemeType; } }
            public global::System.Data.DataColumn blnIRAPPColumn { get { return this.columnblnIRAPP; } }
            public global::System.Data.DataColumn lngECONSCONSelectionColumn { get { return this.columnlngECONSCONSelection; } }
            public global::System.Data.DataColumn blnGrossLessBasicRateTaxColumn { get { return this.columnblnGrossLessBasicRateTax; } }
            public global::System.Data.DataColumn blnHolidayColumn { get { return this.columnblnHoliday; } }
            public global::System.Data.DataColumn dtmLockedDateColumn { get { return this.columndtmLockedDate; } }
            public global::System.Data.DataColumn strLockedByColumn { get { return this.columnstrLockedBy; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn dtmModificationDateColumn { get { return this.columndtmModificationDate; } }
            public global::System.Data.DataColumn blnEeGrossLessBasicRateTaxColumn { get { return this.columnblnEeGrossLessBasicRateTax; } }
            public global::System.Data.DataColumn blnErGrossLessBasicRateTaxColumn { get { return this.columnblnErGrossLessBasicRateTax; } }
            public global::System.Data.DataColumn blnEeCalcBetweenLELandUAPColumn { get { return this.columnblnEeCalcBetweenLELandUAP; } }
            public global::System.Data.DataColumn blnErCalcBetweenLELandUAPColumn { get { return this.columnblnErCalcBetweenLELandUAP; } }
            public global::System.Data.DataColumn blnEeCalcBetweenLELandUELColumn { get { return this.columnblnEeCalcBetweenLELandUEL; } }
            public global::System.Data.DataColumn blnErCalcBetweenLELandUELColumn { get { return this.columnblnErCalcBetweenLELandUEL; } }
            public global::System.Data.DataColumn blnErPaysEeNIRebateColumn { get { return this.columnblnErPaysEeNIRebate; } }
            public global::System.Data.DataColumn dblEePercentageColumn { get { return this.columndblEePercentage; } }
            public global::System.Data.DataColumn dblErPercentageColumn { get { return this.columndblErPercentage; } }
            public global::System.Data.DataColumn blnEeAboveUELColumn { get { return this.columnblnEeAboveUEL; } }
            public global::System.Data.DataColumn blnErAboveUELColumn { get { return this.columnblnErAboveUEL; } }
            public global::System.Data.DataColumn blnQualifyingSchemeColumn { get { return this.columnblnQualifyingScheme; } }
            public global::System.Data.DataColumn dblMaximumContributionColumn { get { return this.columndblMaximumContribution; } }
            public global::System.Data.DataColumn blnNetPayArrangementColumn { get { return this.columnblnNetPayArrangement; } }
            public global::System.Data.DataColumn blnMaxContributionColumn { get { return this.columnblnMaxContribution; } }
            public global::System.Data.DataColumn blnEmployeeCalcBetweenAELowerAndUpperColumn { get { return this.columnblnEmployeeCalcBetweenAELowerAndUpper; } }
            public global::System.Data.DataColumn blnErCalcBetweenAELowerAndUpperColumn { get { return this.columnblnErCalcBetweenAELowerAndUpper; } }
            public global::System.Data.DataColumn dblMinEEContributionColumn { get { return this.columndblMinEEContribution; } }
            public global::System.Data.DataColumn dblMinTotalContributionColumn { get { return this.columndblMinTotalContribution; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn blnDefaultAEPensionColumn { get { return this.columnblnDefaultAEPension; } }
            public global::System.Data.DataColumn lngAEPensionTypeColumn { get { return this.columnlngAEPensionType; } }
            public global::System.Data.DataColumn blnSelfCertifiedColumn { get { return this.columnblnSelfCertified; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn dblErNICReinvestmentColumn { get { return this.columndblErNICReinvestment; } }
            public global::System.Data.DataColumn strNOWPayCodeColumn { get { return this.columnstrNOWPayCode; } }
            public global::System.Data.DataColumn strNOWERCodeColumn { get { return this.columnstrNOWERCode; } }
            public global::System.Data.DataColumn strNOWSchemeCodeColumn { get { return this.columnstrNOWSchemeCode; } }
            public global::System.Data.DataColumn blnPapdisFormatColumn { get { return this.columnblnPapdisFormat; } }
            public global::System.Data.DataColumn lngFKAEGroupColumn { get { return this.columnlngFKAEGroup; } }
            public global::System.Data.DataColumn lngFKPaymentSourceColumn { get { return this.columnlngFKPaymentSource; } }
            public global::System.Data.DataColumn blnUseQEDefinitionForPensionablePayColumn { get { return this.columnblnUseQEDefinitionForPensionablePay; } }
            public global::System.Data.DataColumn lngWPKPensionFundColumn { get { return this.columnlngWPKPensionFund; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn dtmSchemeSetupSubmissionSentColumn { get { return this.columndtmSchemeSetupSubmissionSent; } }
            public global::System.Data.DataColumn lngAcknowledgementIdColumn { get { return this.columnlngAcknowledgementId; } }
            public global::System.Data.DataColumn blnPensionSyncScopeSubmittedColumn { get { return this.columnblnPensionSyncScopeSubmitted; } }
            public global::System.Data.DataColumn blnUsePensionProviderAPIColumn { get { return this.columnblnUsePensionProviderAPI; } }
            public global::System.Data.DataColumn lngFKSchemeSetupSubmissionIDColumn { get { return this.columnlngFKSchemeSetupSubmissionID; } }
            public global::System.Data.DataColumn lngenmPensionSchemeStatusColumn { get { return this.columnlngenmPensionSchemeStatus; } }
            public global::System.Data.DataColumn strPensionSchemeRegistryNumberColumn { get { return this.columnstrPensionSchemeRegistryNumber; } }
            public global::System.Data.DataColumn lngenmEmployeeReferenceTypeForCommsColumn { get { return this.columnlngenmEmployeeReferenceTypeForComms; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionFundRow this[int index] { get { return ((tblPensionFundRow)(this.Rows[index])); } }

            public void AddtblPensionFundRow(tblPensionFundRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionFundDataTable cln = ((tblPensionFundDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionFundDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionFund = base.Columns["lngPKPensionFund"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKGeneralLedger = base.Columns["lngFKGeneralLedger"];
                this.columnstrPensionFundName = base.Columns["strPensionFundName"];
                this.columnstrSchemeRef = base.Columns["strSchemeRef"];
                this.columnstrSCONCOMP = base.Columns["strSCONCOMP"];
                this.columnstrSCONCOMPSuffix = base.Columns["strSCONCOMPSuffix"];
                this.columnlngSCONCOMPSchemeType = base.Columns["lngSCONCOMPSchemeType"];
                this.columnstrSCONCOSR = base.Columns["strSCONCOSR"];
                this.columnstrSCONCOSRSuffix = base.Columns["strSCONCOSRSuffix"];
                this.columnlngSCONCOSRSchemeType = base.Columns["lngSCONCOSRSchemeType"];
                this.columnblnIRAPP = base.Columns["blnIRAPP"];
                this.columnlngECONSCONSelection = base.Columns["lngECONSCONSelection"];
                this.columnblnGrossLessBasicRateTax = base.Columns["blnGrossLessBasicRateTax"];
                this.columnblnHoliday = base.Columns["blnHoliday"];
                this.columndtmLockedDate = base.Columns["dtmLockedDate"];
                this.columnstrLockedBy = base.Columns["strLockedBy"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columndtmModificationDate = base.Columns["dtmModificationDate"];
                this.columnblnEeGrossLessBasicRateTax = base.Columns["blnEeGrossLessBasicRateTax"];
                this.columnblnErGrossLessBasicRateTax = base.Columns["blnErGrossLessBasicRateTax"];
                this.columnblnEeCalcBetweenLELandUAP = base.Columns["blnEeCalcBetweenLELandUAP"];
                this.columnblnErCalcBetweenLELandUAP = base.Columns["blnErCalcBetweenLELandUAP"];
                this.columnblnEeCalcBetweenLELandUEL = base.Columns["blnEeCalcBetweenLELandUEL"];
                this.columnblnErCalcBetweenLELandUEL = base.Columns["blnErCalcBetweenLELandUEL"];
                this.columnblnErPaysEeNIRebate = base.Columns["blnErPaysEeNIRebate"];
                this.columndblEePercentage = base.Columns["dblEePercentage"];
                this.columndblErPercentage = base.Columns["dblErPercentage"];
                this.columnblnEeAboveUEL = base.Columns["blnEeAboveUEL"];
                this.columnblnErAboveUEL = base.Columns["blnErAboveUEL"];
                this.columnblnQualifyingScheme = base.Columns["blnQualifyingScheme"];
                this.columndblMaximumContribution = base.Columns["dblMaximumContribution"];
                this.columnblnNetPayArrangement = base.Columns["blnNetPayArrangement"];
                this.columnblnMaxContribution = base.Columns["blnMaxContribution"];
                this.columnblnEmployeeCalcBetweenAELowerAndUpper = base.Columns["blnEmployeeCalcBetweenAELowerAndUpper"];
                this.columnblnErCalcBetweenAELowerAndUpper = base.Columns["blnErCalcBetweenAELowerAndUpper"];
                this.columndblMinEEContribution = base.Columns["dblMinEEContribution"];
                this.columndblMinTotalContribution = base.Columns["dblMinTotalContribution"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnblnDefaultAEPension = base.Columns["blnDefaultAEPension"];
                this.columnlngAEPensionType = base.Columns["lngAEPensionType"];
                this.columnblnSelfCertified = base.Columns["blnSelfCertified"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columndblErNICReinvestment = base.Columns["dblErNICReinvestment"];
                this.columnstrNOWPayCode = base.Columns["strNOWPayCode"];
                this.columnstrNOWERCode = base.Columns["strNOWERCode"];
                this.columnstrNOWSchemeCode = base.Columns["strNOWSchemeCode"];
                this.columnblnPapdisFormat = base.Columns["blnPapdisFormat"];
                this.columnlngFKAEGroup = base.Columns["lngFKAEGroup"];
                this.columnlngFKPaymentSource = base.Columns["lngFKPaymentSource"];
                this.columnblnUseQEDefinitionForPensionablePay = base.Columns["blnUseQEDefinitionForPensionablePay"];
                this.columnlngWPKPensionFund = base.Columns["lngWPKPensionFund"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columndtmSchemeSetupSubmissionSent = base.Columns["dtmSchemeSetupSubmissionSent"];
                this.columnlngAcknowledgementId = base.Columns["lngAcknowledgementId"];
                this.columnblnPensionSyncScopeSubmitted = base.Columns["blnPensionSyncScopeSubmitted"];
                this.columnblnUsePensionProviderAPI = base.Columns["blnUsePensionProviderAPI"];
                this.columnlngFKSchemeSetupSubmissionID = base.Columns["lngFKSchemeSetupSubmissionID"];
                this.columnlngenmPensionSchemeStatus = base.Columns["lngenmPensionSchemeStatus"];
                this.columnstrPensionSchemeRegistryNumber = base.Columns["strPensionSchemeRegistryNumber"];
                this.columnlngenmEmployeeReferenceTypeForComms = base.Columns["lngenmEmployeeReferenceTypeForComms"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKPensionFund = new global::System.Data.DataColumn("lngPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFund);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKGeneralLedger = new global::System.Data.DataColumn("lngFKGeneralLedger", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGeneralLedger);
                this.columnstrPensionFundName = new global::System.Data.DataColumn("strPensionFundName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName);
                this.columnstrSchemeRef = new global::System.Data.DataColumn("strSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSchemeRef);
                this.columnstrSCONCOMP = new global::System.Data.DataColumn("strSCONCOMP", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMP);
                this.columnstrSCONCOMPSuffix = new global::System.Data.DataColumn("strSCONCOMPSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOMPSuffix);
                this.columnlngSCONCOMPSchemeType = new global::System.Data.DataColumn("lngSCONCOMPSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSCONCOMPSchemeType);
                this.columnstrSCONCOSR = new global::System.Data.DataColumn("strSCONCOSR", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOSR);
                this.columnstrSCONCOSRSuffix = new global::System.Data.DataColumn("strSCONCOSRSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCONCOSRSuffix);
                this.columnlngSCONCOSRSchemeType = new global::System.Data.DataColumn("lngSCONCOSRSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSCONCOSRSchemeType);
                this.columnblnIRAPP = new global::System.Data.DataColumn("blnIRAPP", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIRAPP);
                this.columnlngECONSCONSelection = new global::System.Data.DataColumn("lngECONSCONSelection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSCONSelection);
                this.columnblnGrossLessBasicRateTax = new global::System.Data.DataColumn("blnGrossLessBasicRateTax", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnGrossLessBasicRateTax);
                this.columnblnHoliday = new global::System.Data.DataColumn("blnHoliday", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHoliday);
                this.columndtmLockedDate = new global::System.Data.DataColumn("dtmLockedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLockedDate);
                this.columnstrLockedBy = new global::System.Data.DataColumn("strLockedBy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLockedBy);
                this.columndtmCreationDate = new global::System.Data.DataColumn("dtmCreationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreationDate);
                this.columndtmModificationDate = new global::System.Data.DataColumn("dtmModificationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModificationDate);
                this.columnblnEeGrossLessBasicRateTax = new global::System.Data.DataColumn("blnEeGrossLessBasicRateTax", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeGrossLessBasicRateTax);
                this.columnblnErGrossLessBasicRateTax = new global::System.Data.DataColumn("blnErGrossLessBasicRateTax", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErGrossLessBasicRateTax);
                this.columnblnEeCalcBetweenLELandUAP = new global::System.Data.DataColumn("blnEeCalcBetweenLELandUAP", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeCalcBetweenLELandUAP);
                this.columnblnErCalcBetweenLELandUAP = new global::System.Data.DataColumn("blnErCalcBetweenLELandUAP", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErCalcBetweenLELandUAP);
                this.columnblnEeCalcBetweenLELandUEL = new global::System.Data.DataColumn("blnEeCalcBetweenLELandUEL", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeCalcBetweenLELandUEL);
                this.columnblnErCalcBetweenLELandUEL = new global::System.Data.DataColumn("blnErCalcBetweenLELandUEL", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErCalcBetweenLELandUEL);
                this.columnblnErPaysEeNIRebate = new global::System.Data.DataColumn("blnErPaysEeNIRebate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErPaysEeNIRebate);
                this.columndblEePercentage = new global::System.Data.DataColumn("dblEePercentage", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercentage);
                this.columndblErPercentage = new global::System.Data.DataColumn("dblErPercentage", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercentage);
                this.columnblnEeAboveUEL = new global::System.Data.DataColumn("blnEeAboveUEL", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAboveUEL);
                this.columnblnErAboveUEL = new global::System.Data.DataColumn("blnErAboveUEL", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErAboveUEL);
                this.columnblnQualifyingScheme = new global::System.Data.DataColumn("blnQualifyingScheme", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQualifyingScheme);
                this.columndblMaximumContribution = new global::System.Data.DataColumn("dblMaximumContribution", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMaximumContribution);
                this.columnblnNetPayArrangement = new global::System.Data.DataColumn("blnNetPayArrangement", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNetPayArrangement);
                this.columnblnMaxContribution = new global::System.Data.DataColumn("blnMaxContribution", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnMaxContribution);
                this.columnblnEmployeeCalcBetweenAELowerAndUpper = new global::System.Data.DataColumn("blnEmployeeCalcBetweenAELowerAndUpper", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeCalcBetweenAELowerAndUpper);
                this.columnblnErCalcBetweenAELowerAndUpper = new global::System.Data.DataColumn("blnErCalcBetweenAELowerAndUpper", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnErCalcBetweenAELowerAndUpper);
                this.columndblMinEEContribution = new global::System.Data.DataColumn("dblMinEEContribution", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMinEEContribution);
                this.columndblMinTotalContribution = new global::System.Data.DataColumn("dblMinTotalContribution", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMinTotalContribution);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columnblnDefaultAEPension = new global::System.Data.DataColumn("blnDefaultAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDefaultAEPension);
                this.columnlngAEPensionType = new global::System.Data.DataColumn("lngAEPensionType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAEPensionType);
                this.columnblnSelfCertified = new global::System.Data.DataColumn("blnSelfCertified", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSelfCertified);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columndblErNICReinvestment = new global::System.Data.DataColumn("dblErNICReinvestment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErNICReinvestment);
                this.columnstrNOWPayCode = new global::System.Data.DataColumn("strNOWPayCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWPayCode);
                this.columnstrNOWERCode = new global::System.Data.DataColumn("strNOWERCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWERCode);
                this.columnstrNOWSchemeCode = new global::System.Data.DataColumn("strNOWSchemeCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWSchemeCode);
                this.columnblnPapdisFormat = new global::System.Data.DataColumn("blnPapdisFormat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPapdisFormat);
                this.columnlngFKAEGroup = new global::System.Data.DataColumn("lngFKAEGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEGroup);
                this.columnlngFKPaymentSource = new global::System.Data.DataColumn("lngFKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPaymentSource);
                this.columnblnUseQEDefinitionForPensionablePay = new global::System.Data.DataColumn("blnUseQEDefinitionForPensionablePay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUseQEDefinitionForPensionablePay);
                this.columnlngWPKPensionFund = new global::System.Data.DataColumn("lngWPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKPensionFund);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columndtmSchemeSetupSubmissionSent = new global::System.Data.DataColumn("dtmSchemeSetupSubmissionSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSchemeSetupSubmissionSent);
                this.columnlngAcknowledgementId = new global::System.Data.DataColumn("lngAcknowledgementId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAcknowledgementId);
                this.columnblnPensionSyncScopeSubmitted = new global::System.Data.DataColumn("blnPensionSyncScopeSubmitted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionSyncScopeSubmitted);
                this.columnblnUsePensionProviderAPI = new global::System.Data.DataColumn("blnUsePensionProviderAPI", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUsePensionProviderAPI);
                this.columnlngFKSchemeSetupSubmissionID = new global::System.Data.DataColumn("lngFKSchemeSetupSubmissionID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSchemeSetupSubmissionID);
                this.columnlngenmPensionSchemeStatus = new global::System.Data.DataColumn("lngenmPensionSchemeStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPensionSchemeStatus);
                this.columnstrPensionSchemeRegistryNumber = new global::System.Data.DataColumn("strPensionSchemeRegistryNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeRegistryNumber);
                this.columnlngenmEmployeeReferenceTypeForComms = new global::System.Data.DataColumn("lngenmEmployeeReferenceTypeForComms", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmEmployeeReferenceTypeForComms);
                this.columnlngWFKCompany = new global::System.Data.DataColumn("lngWFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKCompany);
            }

            public tblPensionFundRow NewtblPensionFundRow() { return ((tblPensionFundRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionFundRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionFundRow); }
        }

        public partial class tblPensionFundRow : global::System.Data.DataRow {
            private tblPensionFundDataTable tabletblPensionFund;

            internal tblPensionFundRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionFund = ((tblPensionFundDataTable)(this.Table)); }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngPKPensionFundColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKCompanyColumn] = value; }
            }

            public int lngFKGeneralLedger {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKGeneralLedgerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGeneralLedger' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKGeneralLedgerColumn] = value; }
            }

            public string strPensionFundName {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strPensionFundNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strPensionFundNameColumn] = value; }
            }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strSchemeRefColumn] = value; }
            }

            public string strSCONCOMP {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strSCONCOMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMP' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strSCONCOMPColumn] = value; }
            }

            public string strSCONCOMPSuffix {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strSCONCOMPSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strSCONCOMPSuffixColumn] = value; }
            }

            public int lngSCONCOMPSchemeType {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngSCONCOMPSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSCONCOMPSchemeType' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngSCONCOMPSchemeTypeColumn] = value; }
            }

            public string strSCONCOSR {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strSCONCOSRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOSR' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strSCONCOSRColumn] = value; }
            }

            public string strSCONCOSRSuffix {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strSCONCOSRSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOSRSuffix' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strSCONCOSRSuffixColumn] = value; }
            }

            public int lngSCONCOSRSchemeType {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngSCONCOSRSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSCONCOSRSchemeType' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngSCONCOSRSchemeTypeColumn] = value; }
            }

            public bool blnIRAPP {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnIRAPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIRAPP' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnIRAPPColumn] = value; }
            }

            public int lngECONSCONSelection {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngECONSCONSelectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSCONSelection' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngECONSCONSelectionColumn] = value; }
            }

            public bool blnGrossLessBasicRateTax {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnGrossLessBasicRateTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossLessBasicRateTax' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnGrossLessBasicRateTaxColumn] = value; }
            }

            public bool blnHoliday {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHoliday' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnHolidayColumn] = value; }
            }

            public global::System.DateTime dtmLockedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionFund.dtmLockedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLockedDate' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dtmLockedDateColumn] = value; }
            }

            public string strLockedBy {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strLockedByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLockedBy' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strLockedByColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionFund.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dtmCreationDateColumn] = value; }
            }

            public global::System.DateTime dtmModificationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionFund.dtmModificationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModificationDate' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dtmModificationDateColumn] = value; }
            }

            public bool blnEeGrossLessBasicRateTax {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnEeGrossLessBasicRateTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeGrossLessBasicRateTax' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnEeGrossLessBasicRateTaxColumn] = value; }
            }

            public bool blnErGrossLessBasicRateTax {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErGrossLessBasicRateTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErGrossLessBasicRateTax' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErGrossLessBasicRateTaxColumn] = value; }
            }

            public bool blnEeCalcBetweenLELandUAP {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnEeCalcBetweenLELandUAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeCalcBetweenLELandUAP' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnEeCalcBetweenLELandUAPColumn] = value; }
            }

            public bool blnErCalcBetweenLELandUAP {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErCalcBetweenLELandUAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErCalcBetweenLELandUAP' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErCalcBetweenLELandUAPColumn] = value; }
            }

            public bool blnEeCalcBetweenLELandUEL {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnEeCalcBetweenLELandUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeCalcBetweenLELandUEL' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnEeCalcBetweenLELandUELColumn] = value; }
            }

            public bool blnErCalcBetweenLELandUEL {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErCalcBetweenLELandUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErCalcBetweenLELandUEL' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErCalcBetweenLELandUELColumn] = value; }
            }

            public bool blnErPaysEeNIRebate {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErPaysEeNIRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErPaysEeNIRebate' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErPaysEeNIRebateColumn] = value; }
            }

            public double dblEePercentage {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblEePercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercentage' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblEePercentageColumn] = value; }
            }

            public double dblErPercentage {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblErPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercentage' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblErPercentageColumn] = value; }
            }

            public bool blnEeAboveUEL {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnEeAboveUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAboveUEL' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnEeAboveUELColumn] = value; }
            }

            public bool blnErAboveUEL {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErAboveUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErAboveUEL' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErAboveUELColumn] = value; }
            }

            public bool blnQualifyingScheme {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnQualifyingSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQualifyingScheme' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnQualifyingSchemeColumn] = value; }
            }

            public double dblMaximumContribution {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblMaximumContributionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaximumContribution' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblMaximumContributionColumn] = value; }
            }

            public bool blnNetPayArrangement {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnNetPayArrangementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNetPayArrangement' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnNetPayArrangementColumn] = value; }
            }

            public bool blnMaxContribution {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnMaxContributionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMaxContribution' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnMaxContributionColumn] = value; }
            }

            public bool blnEmployeeCalcBetweenAELowerAndUpper {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnEmployeeCalcBetweenAELowerAndUpperColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeCalcBetweenAELowerAndUpper' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnEmployeeCalcBetweenAELowerAndUpperColumn] = value; }
            }

            public bool blnErCalcBetweenAELowerAndUpper {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnErCalcBetweenAELowerAndUpperColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnErCalcBetweenAELowerAndUpper' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnErCalcBetweenAELowerAndUpperColumn] = value; }
            }

            public double dblMinEEContribution {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblMinEEContributionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMinEEContribution' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblMinEEContributionColumn] = value; }
            }

            public double dblMinTotalContribution {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblMinTotalContributionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMinTotalContribution' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblMinTotalContributionColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKBeneficiaryColumn] = value; }
            }

            public bool blnDefaultAEPension {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnDefaultAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefaultAEPension' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnDefaultAEPensionColumn] = value; }
            }

            public int lngAEPensionType {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngAEPensionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEPensionType' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngAEPensionTypeColumn] = value; }
            }

            public bool blnSelfCertified {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnSelfCertifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSelfCertified' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnSelfCertifiedColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnSalaryExchangeColumn] = value; }
            }

            public double dblErNICReinvestment {
                get {
                    try { return ((double)(this[this.tabletblPensionFund.dblErNICReinvestmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErNICReinvestment' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dblErNICReinvestmentColumn] = value; }
            }

            public string strNOWPayCode {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strNOWPayCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWPayCode' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strNOWPayCodeColumn] = value; }
            }

            public string strNOWERCode {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strNOWERCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWERCode' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strNOWERCodeColumn] = value; }
            }

            public string strNOWSchemeCode {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strNOWSchemeCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWSchemeCode' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strNOWSchemeCodeColumn] = value; }
            }

            public bool blnPapdisFormat {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnPapdisFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPapdisFormat' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnPapdisFormatColumn] = value; }
            }

            public int lngFKAEGroup {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEGroup' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKAEGroupColumn] = value; }
            }

            public int lngFKPaymentSource {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPaymentSource' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKPaymentSourceColumn] = value; }
            }

            public bool blnUseQEDefinitionForPensionablePay {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnUseQEDefinitionForPensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUseQEDefinitionForPensionablePay' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnUseQEDefinitionForPensionablePayColumn] = value; }
            }

            public int lngWPKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngWPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKPensionFund' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngWPKPensionFundColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngenmPortalRowStatusColumn] = value; }
            }

            public global::System.DateTime dtmSchemeSetupSubmissionSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionFund.dtmSchemeSetupSubmissionSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSchemeSetupSubmissionSent' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.dtmSchemeSetupSubmissionSentColumn] = value; }
            }

            public int lngAcknowledgementId {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngAcknowledgementIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAcknowledgementId' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngAcknowledgementIdColumn] = value; }
            }

            public bool blnPensionSyncScopeSubmitted {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnPensionSyncScopeSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionSyncScopeSubmitted' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnPensionSyncScopeSubmittedColumn] = value; }
            }

            public bool blnUsePensionProviderAPI {
                get {
                    try { return ((bool)(this[this.tabletblPensionFund.blnUsePensionProviderAPIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUsePensionProviderAPI' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.blnUsePensionProviderAPIColumn] = value; }
            }

            public int lngFKSchemeSetupSubmissionID {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngFKSchemeSetupSubmissionIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSchemeSetupSubmissionID' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngFKSchemeSetupSubmissionIDColumn] = value; }
            }

            public int lngenmPensionSchemeStatus {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngenmPensionSchemeStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPensionSchemeStatus' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngenmPensionSchemeStatusColumn] = value; }
            }

            public string strPensionSchemeRegistryNumber {
                get {
                    try { return ((string)(this[this.tabletblPensionFund.strPensionSchemeRegistryNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.strPensionSchemeRegistryNumberColumn] = value; }
            }

            public int lngenmEmployeeReferenceTypeForComms {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngenmEmployeeReferenceTypeForCommsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeeReferenceTypeForComms' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngenmEmployeeReferenceTypeForCommsColumn] = value; }
            }

            public int lngWFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPensionFund.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblPensionFund' is DBNull.", e); }
                }
                set { this[this.tabletblPensionFund.lngWFKCompanyColumn] = value; }
            }
        }
    }
}
