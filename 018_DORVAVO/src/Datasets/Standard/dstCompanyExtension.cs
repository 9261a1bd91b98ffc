// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyExtension : global::System.Data.DataSet {
        private tblCompanyExtensionDataTable tabletblCompanyExtension;

        public dstCompanyExtension() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyExtensionDataTable tblCompanyExtension { get { return this.tabletblCompanyExtension; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyExtension cln = ((dstCompanyExtension)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyExtension = ((tblCompanyExtensionDataTable)(base.Tables["tblCompanyExtension"]));
            if ((this.tabletblCompanyExtension != null)) {
                this.tabletblCompanyExtension.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyExtension";
            this.tabletblCompanyExtension = new tblCompanyExtensionDataTable();
            base.Tables.Add(this.tabletblCompanyExtension);
        }

        public partial class tblCompanyExtensionDataTable : global::System.Data.TypedTableBase<tblCompanyExtensionRow> {
            private global::System.Data.DataColumn columnlngPKCompanyExtension;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngAutoRepPayFreq;
            private global::System.Data.DataColumn columnlngAutoRepPayPeriod;
            private global::System.Data.DataColumn columnblnPayslip;
            private global::System.Data.DataColumn columnblnCalculationAudit;
            private global::System.Data.DataColumn columnblnEeDetailedAEOs;
            private global::System.Data.DataColumn columnblnEeDecBalances;
            private global::System.Data.DataColumn columnblnEeP11NIC;
            private global::System.Data.DataColumn columnblnEeP11Tax;
            private global::System.Data.DataColumn columnblnEeP11Combo;
            private global::System.Data.DataColumn columnblnEeAbsenceByDate;
            private global::System.Data.DataColumn columnblnEeAbsenceByType;
            private global::System.Data.DataColumn columnblnStatutoryYTD;
            private global::System.Data.DataColumn columnblnTaxYTD;
            private global::System.Data.DataColumn columnblnNIYTD;
            private global::System.Data.DataColumn columnblnStudentLoanYTD;
            private global::System.Data.DataColumn columnblnIRRemittance;
            private global::System.Data.DataColumn columnblnIRRemittanceYTD;
            private global::System.Data.DataColumn columnblnAddDedAnalysis;
            private global::System.Data.DataColumn columnblnAddDedAnalysisYTD;
            private global::System.Data.DataColumn columnblnPayrollSummary;
            private global::System.Data.DataColumn columnblnPayrollSummaryYTD;
            private global::System.Data.DataColumn columnblnCompDivDepLocTotals;
            private global::System.Data.DataColumn columnblnCompDivDepLocTotalsYTD;
            private global::System.Data.DataColumn columnblnPensionSummary;
            private global::System.Data.DataColumn columnblnPensionSummaryYTD;
            private global::System.Data.DataColumn columnblnPensionDetails;
            private global::System.Data.DataColumn columnblnPensionDetailsYTD;
            private global::System.Data.DataColumn columnblnPaymentSummary;
            private global::System.Data.DataColumn columnblnAbsenceByPayPeriod;
            private global::System.Data.DataColumn columnblnAbsenceByPayPeriodYTD;
            private global::System.Data.DataColumn columnblnCoinAnalysis;
            private global::System.Data.DataColumn columnblnCashReceiptList;
            private global::System.Data.DataColumn columnblnAverageHours;
            private global::System.Data.DataColumn columnblnHolidayCredits;
            private global::System.Data.DataColumn columnblnDetailedHolidayCredits;
            private global::System.Data.DataColumn columnblnBACSAuthorisation;
            private global::System.Data.DataColumn columnblnDepartmentalCosting;
            private global::System.Data.DataColumn columnblnDepartmentalCostingTotals;
            private global::System.Data.DataColumn columnblnEeCostReport;
            private global::System.Data.DataColumn columnblnPensionYTDSummary;
            private global::System.Data.DataColumn columnblnReconcilliationReport;
            private global::System.Data.DataColumn columnblnPayslipSummary;
            private global::System.Data.DataColumn columnblnEeAddressList;
            private global::System.Data.DataColumn columndblContractorUTR;
            private global::System.Data.DataColumn columnlngNextCISDue;
            private global::System.Data.DataColumn columnlngCostings;
            private global::System.Data.DataColumn columnblnShowRetainedHolidayPay;
            private global::System.Data.DataColumn columnblnBACSListDates;
            private global::System.Data.DataColumn columnblnEmployeeList;
            private global::System.Data.DataColumn columnblnChequeList;
            private global::System.Data.DataColumn columnblnBACSList;
            private global::System.Data.DataColumn columnblnEmployeeDetailList;
            private global::System.Data.DataColumn columnblnAEOSummary;
            private global::System.Data.DataColumn columnblnAutopayList;

            public tblCompanyExtensionDataTable() {
                this.TableName = "tblCompanyExtension";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyExtensionColumn { get { return this.columnlngPKCompanyExtension; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngAutoRepPayFreqColumn { get { return this.columnlngAutoRepPayFreq; } }
            public global::System.Data.DataColumn lngAutoRepPayPeriodColumn { get { return this.columnlngAutoRepPayPeriod; } }
            public global::System.Data.DataColumn blnPayslipColumn { get { return this.columnblnPayslip; } }
            public global::System.Data.DataColumn blnCalculationAuditColumn { get { return this.columnblnCalculationAudit; } }
            public global::System.Data.DataColumn blnEeDetailedAEOsColumn { get { return this.columnblnEeDetailedAEOs; } }
            public global::System.Data.DataColumn blnEeDecBalancesColumn { get { return this.columnblnEeDecBalances; } }
            public global::System.Data.DataColumn blnEeP11NICColumn { get { return this.columnblnEeP11NIC; } }
            public global::System.Data.DataColumn blnEeP11TaxColumn { get { return this.columnblnEeP11Tax; } }
            public global::System.Data.DataColumn blnEeP11ComboColumn { get { return this.columnblnEeP11Combo; } }
            public global::System.Data.DataColumn blnEeAbsenceByDateColumn { get { return this.columnblnEeAbsenceByDate; } }
            public global::System.Data.DataColumn blnEeAbsenceByTypeColumn { get { return this.columnblnEeAbsenceByType; } }
            public global::System.Data.DataColumn blnStatutoryYTDColumn { get { return this.columnblnStatutoryYTD; } }
            public global::System.Data.DataColumn blnTaxYTDColumn { get { return this.columnblnTaxYTD; } }
            public global::System.Data.DataColumn blnNIYTDColumn { get { return this.columnblnNIYTD; } }
            public global::System.Data.DataColumn blnStudentLoanYTDColumn { get { return this.columnblnStudentLoanYTD; } }
            public global::System.Data.DataColumn blnIRRemittanceColumn { get { return this.columnblnIRRemittance; } }
            public global::System.Data.DataColumn blnIRRemittanceYTDColumn { get { return this.columnblnIRRemittanceYTD; } }
            public global::System.Data.DataColumn blnAddDedAnalysisColumn { get { return this.columnblnAddDedAnalysis; } }
            public global::System.Data.DataColumn blnAddDedAnalysisYTDColumn { get { return this.columnblnAddDedAnalysisYTD; } }
            public global::System.Data.DataColumn blnPayrollSummaryColumn { get { return this.columnblnPayrollSummary; } }
            public global::System.Data.DataColumn blnPayrollSummaryYTDColumn { get { return this.columnblnPayrollSummaryYTD; } }
            public global::System.Data.DataColumn blnCompDivDepLocTotalsColumn { get { return this.columnblnCompDivDepLocTotals; } }
            public global::System.Data.DataColumn blnCompDivDepLocTotalsYTDColumn { get { return this.columnblnCompDivDepLocTotalsYTD; } }
            public global::System.Data.DataColumn blnPensionSummaryColumn { get { return this.columnblnPensionSummary; } }
            public global::System.Data.DataColumn blnPensionSummaryYTDColumn { get { return this.columnblnPensionSummaryYTD; } }
            public global::System.Data.DataColumn blnPensionDetailsColumn { get { return this.columnblnPensionDetails; } }
            public global::System.Data.DataColumn blnPensionDetailsYTDColumn { get { return this.columnblnPensionDetailsYTD; } }
            public global::System.Data.DataColumn blnPaymentSummaryColumn { get { return this.columnblnPaymentSummary; } }
            public global::System.Data.DataColumn blnAbsenceByPayPeriodColumn { get { return this.columnblnAbsenceByPayPeriod; } }
            public global::System.Data.DataColumn blnAbsenceByPayPeriodYTDColumn { get { return this.columnblnAbsenceByPayPeriodYTD; } }
            public global::System.Data.DataColumn blnCoinAnalysisColumn { get { return this.columnblnCoinAnalysis; } }
            public global::System.Data.DataColumn blnCashReceiptListColumn { get { return this.columnblnCashReceiptList; } }
            public global::System.Data.DataColumn blnAverageHoursColumn { get { return this.columnblnAverageHours; } }
            public global::System.Data.DataColumn blnHolidayCreditsColumn { get { return this.columnblnHolidayCredits; } }
            public global::System.Data.DataColumn blnDetailedHolidayCreditsColumn { get { return this.columnblnDetailedHolidayCredits; } }
            public global::System.Data.DataColumn blnBACSAuthorisationColumn { get { return this.columnblnBACSAuthorisation; } }
            public global::System.Data.DataColumn blnDepartmentalCostingColumn { get { return this.columnblnDepartmentalCosting; } }
            public global::System.Data.DataColumn blnDepartmentalCostingTotalsColumn { get { return this.columnblnDepartmentalCostingTotals; } }
            public global::System.Data.DataColumn blnEeCostReportColumn { get { return this.columnblnEeCostReport; } }
            public global::System.Data.DataColumn blnPensionYTDSummaryColumn { get { return this.columnblnPensionYTDSummary; } }
            public global::System.Data.DataColumn blnReconcilliationReportColumn { get { return this.columnblnReconcilliationReport; } }
            public global::System.Data.DataColumn blnPayslipSummaryColumn { get { return this.columnblnPayslipSummary; } }
            public global::System.Data.DataColumn blnEeAddressListColumn { get { return this.columnblnEeAddressList; } }
            public global::System.Data.DataColumn dblContractorUTRColumn { get { return this.columndblContractorUTR; } }
            public global::System.Data.DataColumn lngNextCISDueColumn { get { return this.columnlngNextCISDue; } }
            public global::System.Data.DataColumn lngCostingsColumn { get { return this.columnlngCostings; } }
            public global::System.Data.DataColumn blnShowRetainedHolidayPayColumn { get { return this.columnblnShowRetainedHolidayPay; } }
            public global::System.Data.DataColumn blnBACSListDatesColumn { get { return this.columnblnBACSListDates; } }
            public global::System.Data.DataColumn blnEmployeeListColumn { get { return this.columnblnEmployeeList; } }
            public global::System.Data.DataColumn blnChequeListColumn { get { return this.columnblnChequeList; } }
            public global::System.Data.DataColumn blnBACSListColumn { get { return this.columnblnBACSList; } }
            public global::System.Data.DataColumn blnEmployeeDetailListColumn { get { return this.columnblnEmployeeDetailList; } }
            public global::System.Data.DataColumn blnAEOSummaryColumn { get { return this.columnblnAEOSummary; } }
            public global::System.Data.DataColumn blnAutopayListColumn { get { return this.columnblnAutopayList; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyExtensionRow this[int index] { get { return ((tblCompanyExtensionRow)(this.Rows[index])); } }

            public void AddtblCompanyExtensionRow(tblCompanyExtensionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyExtensionDataTable cln = ((tblCompanyExtensionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyExtensionDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyExtension = base.Columns["lngPKCompanyExtension"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngAutoRepPayFreq = base.Columns["lngAutoRepPayFreq"];
                this.columnlngAutoRepPayPeriod = base.Columns["lngAutoRepPayPeriod"];
                this.columnblnPayslip = base.Columns["blnPayslip"];
                this.columnblnCalculationAudit = base.Columns["blnCalculationAudit"];
                this.columnblnEeDetailedAEOs = base.Columns["blnEeDetailedAEOs"];
                this.columnblnEeDecBalances = base.Columns["blnEeDecBalances"];
                this.columnblnEeP11NIC = base.Columns["blnEeP11NIC"];
                this.columnblnEeP11Tax = base.Columns["blnEeP11Tax"];
                this.columnblnEeP11Combo = base.Columns["blnEeP11Combo"];
                this.columnblnEeAbsenceByDate = base.Columns["blnEeAbsenceByDate"];
                this.columnblnEeAbsenceByType = base.Columns["blnEeAbsenceByType"];
                this.columnblnStatutoryYTD = base.Columns["blnStatutoryYTD"];
                this.columnblnTaxYTD = base.Columns["blnTaxYTD"];
                this.columnblnNIYTD = base.Columns["blnNIYTD"];
                this.columnblnStudentLoanYTD = base.Columns["blnStudentLoanYTD"];
                this.columnblnIRRemittance = base.Columns["blnIRRemittance"];
                this.columnblnIRRemittanceYTD = base.Columns["blnIRRemittanceYTD"];
                this.columnblnAddDedAnalysis = base.Columns["blnAddDedAnalysis"];
                this.columnblnAddDedAnalysisYTD = base.Columns["blnAddDedAnalysisYTD"];
                this.columnblnPayrollSummary = base.Columns["blnPayrollSummary"];
                this.columnblnPayrollSummaryYTD = base.Columns["blnPayrollSummaryYTD"];
                this.columnblnCompDivDepLocTotals = base.Columns["blnCompDivDepLocTotals"];
                this.columnblnCompDivDepLocTotalsYTD = base.Columns["blnCompDivDepLocTotalsYTD"];
                this.columnblnPensionSummary = base.Columns["blnPensionSummary"];
                this.columnblnPensionSummaryYTD = base.Columns["blnPensionSummaryYTD"];
                this.columnblnPensionDetails = base.Columns["blnPensionDetails"];
                this.columnblnPensionDetailsYTD = base.Columns["blnPensionDetailsYTD"];
                this.columnblnPaymentSummary = base.Columns["blnPaymentSummary"];
                this.columnblnAbsenceByPayPeriod = base.Columns["blnAbsenceByPayPeriod"];
                this.columnblnAbsenceByPayPeriodYTD = base.Columns["blnAbsenceByPayPeriodYTD"];
                this.columnblnCoinAnalysis = base.Columns["blnCoinAnalysis"];
                this.columnblnCashReceiptList = base.Columns["blnCashReceiptList"];
                this.columnblnAverageHours = base.Columns["blnAverageHours"];
                this.columnblnHolidayCredits = base.Columns["blnHolidayCredits"];
                this.columnblnDetailedHolidayCredits = base.Columns["blnDetailedHolidayCredits"];
                this.columnblnBACSAuthorisation = base.Columns["blnBACSAuthorisation"];
                this.columnblnDepartmentalCosting = base.Columns["blnDepartmentalCosting"];
                this.columnblnDepartmentalCostingTotals = base.Columns["blnDepartmentalCostingTotals"];
                this.columnblnEeCostReport = base.Columns["blnEeCostReport"];
                this.columnblnPensionYTDSummary = base.Columns["blnPensionYTDSummary"];
                this.columnblnReconcilliationReport = base.Columns["blnReconcilliationReport"];
                this.columnblnPayslipSummary = base.Columns["blnPayslipSummary"];
                this.columnblnEeAddressList = base.Columns["blnEeAddressList"];
                this.columndblContractorUTR = base.Columns["dblContractorUTR"];
                this.columnlngNextCISDue = base.Columns["lngNextCISDue"];
                this.columnlngCostings = base.Columns["lngCostings"];
                this.columnblnShowRetainedHolidayPay = base.Columns["blnShowRetainedHolidayPay"];
                this.columnblnBACSListDates = base.Columns["blnBACSListDates"];
                this.columnblnEmployeeList = base.Columns["blnEmployeeList"];
                this.columnblnChequeList = base.Columns["blnChequeList"];
                this.columnblnBACSList = base.Columns["blnBACSList"];
                this.columnblnEmployeeDetailList = base.Columns["blnEmployeeDetailList"];
                this.columnblnAEOSummary = base.Columns["blnAEOSummary"];
                this.columnblnAutopayList = base.Columns["blnAutopayList"];
            }

            private void InitClass() {
                this.columnlngPKCompanyExtension = new global::System.Data.DataColumn("lngPKCompanyExtension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyExtension);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngAutoRepPayFreq = new global::System.Data.DataColumn("lngAutoRepPayFreq", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoRepPayFreq);
                this.columnlngAutoRepPayPeriod = new global::System.Data.DataColumn("lngAutoRepPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoRepPayPeriod);
                this.columnblnPayslip = new global::System.Data.DataColumn("blnPayslip", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayslip);
                this.columnblnCalculationAudit = new global::System.Data.DataColumn("blnCalculationAudit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCalculationAudit);
                this.columnblnEeDetailedAEOs = new global::System.Data.DataColumn("blnEeDetailedAEOs", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeDetailedAEOs);
                this.columnblnEeDecBalances = new global::System.Data.DataColumn("blnEeDecBalances", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeDecBalances);
                this.columnblnEeP11NIC = new global::System.Data.DataColumn("blnEeP11NIC", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeP11NIC);
                this.columnblnEeP11Tax = new global::System.Data.DataColumn("blnEeP11Tax", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeP11Tax);
                this.columnblnEeP11Combo = new global::System.Data.DataColumn("blnEeP11Combo", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeP11Combo);
                this.columnblnEeAbsenceByDate = new global::System.Data.DataColumn("blnEeAbsenceByDate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAbsenceByDate);
                this.columnblnEeAbsenceByType = new global::System.Data.DataColumn("blnEeAbsenceByType", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAbsenceByType);
                this.columnblnStatutoryYTD = new global::System.Data.DataColumn("blnStatutoryYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStatutoryYTD);
                this.columnblnTaxYTD = new global::System.Data.DataColumn("blnTaxYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTaxYTD);
                this.columnblnNIYTD = new global::System.Data.DataColumn("blnNIYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNIYTD);
                this.columnblnStudentLoanYTD = new global::System.Data.DataColumn("blnStudentLoanYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStudentLoanYTD);
                this.columnblnIRRemittance = new global::System.Data.DataColumn("blnIRRemittance", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIRRemittance);
                this.columnblnIRRemittanceYTD = new global::System.Data.DataColumn("blnIRRemittanceYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIRRemittanceYTD);
                this.columnblnAddDedAnalysis = new global::System.Data.DataColumn("blnAddDedAnalysis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAddDedAnalysis);
                this.columnblnAddDedAnalysisYTD = new global::System.Data.DataColumn("blnAddDedAnalysisYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAddDedAnalysisYTD);
                this.columnblnPayrollSummary = new global::System.Data.DataColumn("blnPayrollSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayrollSummary);
                this.columnblnPayrollSummaryYTD = new global::System.Data.DataColumn("blnPayrollSummaryYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayrollSummaryYTD);
                this.columnblnCompDivDepLocTotals = new global::System.Data.DataColumn("blnCompDivDepLocTotals", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCompDivDepLocTotals);
                this.columnblnCompDivDepLocTotalsYTD = new global::System.Data.DataColumn("blnCompDivDepLocTotalsYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCompDivDepLocTotalsYTD);
                this.columnblnPensionSummary = new global::System.Data.DataColumn("blnPensionSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionSummary);
                this.columnblnPensionSummaryYTD = new global::System.Data.DataColumn("blnPensionSummaryYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionSummaryYTD);
                this.columnblnPensionDetails = new global::System.Data.DataColumn("blnPensionDetails", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionDetails);
                this.columnblnPensionDetailsYTD = new global::System.Data.DataColumn("blnPensionDetailsYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionDetailsYTD);
                this.columnblnPaymentSummary = new global::System.Data.DataColumn("blnPaymentSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPaymentSummary);
                this.columnblnAbsenceByPayPeriod = new global::System.Data.DataColumn("blnAbsenceByPayPeriod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAbsenceByPayPeriod);
                this.columnblnAbsenceByPayPeriodYTD = new global::System.Data.DataColumn("blnAbsenceByPayPeriodYTD", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAbsenceByPayPeriodYTD);
                this.columnblnCoinAnalysis = new global::System.Data.DataColumn("blnCoinAnalysis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCoinAnalysis);
                this.columnblnCashReceiptList = new global::System.Data.DataColumn("blnCashReceiptList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCashReceiptList);
                this.columnblnAverageHours = new global::System.Data.DataColumn("blnAverageHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAverageHours);
                this.columnblnHolidayCredits = new global::System.Data.DataColumn("blnHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayCredits);
                this.columnblnDetailedHolidayCredits = new global::System.Data.DataColumn("blnDetailedHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDetailedHolidayCredits);
                this.columnblnBACSAuthorisation = new global::System.Data.DataColumn("blnBACSAuthorisation", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSAuthorisation);
                this.columnblnDepartmentalCosting = new global::System.Data.DataColumn("blnDepartmentalCosting", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDepartmentalCosting);
                this.columnblnDepartmentalCostingTotals = new global::System.Data.DataColumn("blnDepartmentalCostingTotals", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDepartmentalCostingTotals);
                this.columnblnEeCostReport = new global::System.Data.DataColumn("blnEeCostReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeCostReport);
                this.columnblnPensionYTDSummary = new global::System.Data.DataColumn("blnPensionYTDSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionYTDSummary);
                this.columnblnReconcilliationReport = new global::System.Data.DataColumn("blnReconcilliationReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReconcilliationReport);
                this.columnblnPayslipSummary = new global::System.Data.DataColumn("blnPayslipSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayslipSummary);
                this.columnblnEeAddressList = new global::System.Data.DataColumn("blnEeAddressList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEeAddressList);
                this.columndblContractorUTR = new global::System.Data.DataColumn("dblContractorUTR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblContractorUTR);
                this.columnlngNextCISDue = new global::System.Data.DataColumn("lngNextCISDue", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNextCISDue);
                this.columnlngCostings = new global::System.Data.DataColumn("lngCostings", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCostings);
                this.columnblnShowRetainedHolidayPay = new global::System.Data.DataColumn("blnShowRetainedHolidayPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowRetainedHolidayPay);
                this.columnblnBACSListDates = new global::System.Data.DataColumn("blnBACSListDates", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSListDates);
                this.columnblnEmployeeList = new global::System.Data.DataColumn("blnEmployeeList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeList);
                this.columnblnChequeList = new global::System.Data.DataColumn("blnChequeList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnChequeList);
                this.columnblnBACSList = new global::System.Data.DataColumn("blnBACSList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSList);
                this.columnblnEmployeeDetailList = new global::System.Data.DataColumn("blnEmployeeDetailList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeeDetailList);
                this.columnblnAEOSummary = new global::System.Data.DataColumn("blnAEOSummary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEOSummary);
                this.columnblnAutopayList = new global::System.Data.DataColumn("blnAutopayList", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAutopayList);
            }

            public tblCompanyExtensionRow NewtblCompanyExtensionRow() { return ((tblCompanyExtensionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyExtensionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyExtensionRow); }
        }

        public partial class tblCompanyExtensionRow : global::System.Data.DataRow {
            private tblCompanyExtensionDataTable tabletblCompanyExtension;

            internal tblCompanyExtensionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyExtension = ((tblCompanyExtensionDataTable)(this.Table)); }

            public int lngPKCompanyExtension {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngPKCompanyExtensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyExtension' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngPKCompanyExtensionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngFKCompanyColumn] = value; }
            }

            public int lngAutoRepPayFreq {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngAutoRepPayFreqColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoRepPayFreq' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngAutoRepPayFreqColumn] = value; }
            }

            public int lngAutoRepPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngAutoRepPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoRepPayPeriod' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngAutoRepPayPeriodColumn] = value; }
            }

            public bool blnPayslip {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPayslipColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslip' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPayslipColumn] = value; }
            }

            public bool blnCalculationAudit {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnCalculationAuditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalculationAudit' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnCalculationAuditColumn] = value; }
            }

            public bool blnEeDetailedAEOs {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeDetailedAEOsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeDetailedAEOs' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeDetailedAEOsColumn] = value; }
            }

            public bool blnEeDecBalances {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeDecBalancesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeDecBalances' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeDecBalancesColumn] = value; }
            }

            public bool blnEeP11NIC {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeP11NICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeP11NIC' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeP11NICColumn] = value; }
            }

            public bool blnEeP11Tax {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeP11TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeP11Tax' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeP11TaxColumn] = value; }
            }

            public bool blnEeP11Combo {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeP11ComboColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeP11Combo' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeP11ComboColumn] = value; }
            }

            public bool blnEeAbsenceByDate {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeAbsenceByDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAbsenceByDate' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeAbsenceByDateColumn] = value; }
            }

            public bool blnEeAbsenceByType {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeAbsenceByTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAbsenceByType' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeAbsenceByTypeColumn] = value; }
            }

            public bool blnStatutoryYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnStatutoryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStatutoryYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnStatutoryYTDColumn] = value; }
            }

            public bool blnTaxYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnTaxYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTaxYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnTaxYTDColumn] = value; }
            }

            public bool blnNIYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnNIYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNIYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnNIYTDColumn] = value; }
            }

            public bool blnStudentLoanYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnStudentLoanYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStudentLoanYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnStudentLoanYTDColumn] = value; }
            }

            public bool blnIRRemittance {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnIRRemittanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIRRemittance' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnIRRemittanceColumn] = value; }
            }

            public bool blnIRRemittanceYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnIRRemittanceYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIRRemittanceYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnIRRemittanceYTDColumn] = value; }
            }

            public bool blnAddDedAnalysis {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAddDedAnalysisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAddDedAnalysis' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAddDedAnalysisColumn] = value; }
            }

            public bool blnAddDedAnalysisYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAddDedAnalysisYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAddDedAnalysisYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAddDedAnalysisYTDColumn] = value; }
            }

            public bool blnPayrollSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPayrollSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayrollSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPayrollSummaryColumn] = value; }
            }

            public bool blnPayrollSummaryYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPayrollSummaryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayrollSummaryYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPayrollSummaryYTDColumn] = value; }
            }

            public bool blnCompDivDepLocTotals {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnCompDivDepLocTotalsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompDivDepLocTotals' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnCompDivDepLocTotalsColumn] = value; }
            }

            public bool blnCompDivDepLocTotalsYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnCompDivDepLocTotalsYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCompDivDepLocTotalsYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnCompDivDepLocTotalsYTDColumn] = value; }
            }

            public bool blnPensionSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPensionSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPensionSummaryColumn] = value; }
            }

            public bool blnPensionSummaryYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPensionSummaryYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionSummaryYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPensionSummaryYTDColumn] = value; }
            }

            public bool blnPensionDetails {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPensionDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionDetails' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPensionDetailsColumn] = value; }
            }

            public bool blnPensionDetailsYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPensionDetailsYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionDetailsYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPensionDetailsYTDColumn] = value; }
            }

            public bool blnPaymentSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPaymentSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPaymentSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPaymentSummaryColumn] = value; }
            }

            public bool blnAbsenceByPayPeriod {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAbsenceByPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAbsenceByPayPeriod' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAbsenceByPayPeriodColumn] = value; }
            }

            public bool blnAbsenceByPayPeriodYTD {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAbsenceByPayPeriodYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAbsenceByPayPeriodYTD' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAbsenceByPayPeriodYTDColumn] = value; }
            }

            public bool blnCoinAnalysis {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnCoinAnalysisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCoinAnalysis' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnCoinAnalysisColumn] = value; }
            }

            public bool blnCashReceiptList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnCashReceiptListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCashReceiptList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnCashReceiptListColumn] = value; }
            }

            public bool blnAverageHours {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAverageHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAverageHours' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAverageHoursColumn] = value; }
            }

            public bool blnHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayCredits' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnHolidayCreditsColumn] = value; }
            }

            public bool blnDetailedHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnDetailedHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDetailedHolidayCredits' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnDetailedHolidayCreditsColumn] = value; }
            }

            public bool blnBACSAuthorisation {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnBACSAuthorisationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSAuthorisation' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnBACSAuthorisationColumn] = value; }
            }

            public bool blnDepartmentalCosting {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnDepartmentalCostingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDepartmentalCosting' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnDepartmentalCostingColumn] = value; }
            }

            public bool blnDepartmentalCostingTotals {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnDepartmentalCostingTotalsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDepartmentalCostingTotals' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnDepartmentalCostingTotalsColumn] = value; }
            }

            public bool blnEeCostReport {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeCostReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeCostReport' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeCostReportColumn] = value; }
            }

            public bool blnPensionYTDSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPensionYTDSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionYTDSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPensionYTDSummaryColumn] = value; }
            }

            public bool blnReconcilliationReport {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnReconcilliationReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReconcilliationReport' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnReconcilliationReportColumn] = value; }
            }

            public bool blnPayslipSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnPayslipSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayslipSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnPayslipSummaryColumn] = value; }
            }

            public bool blnEeAddressList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEeAddressListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEeAddressList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEeAddressListColumn] = value; }
            }

            public double dblContractorUTR {
                get {
                    try { return ((double)(this[this.tabletblCompanyExtension.dblContractorUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblContractorUTR' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.dblContractorUTRColumn] = value; }
            }

            public int lngNextCISDue {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngNextCISDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNextCISDue' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngNextCISDueColumn] = value; }
            }

            public int lngCostings {
                get {
                    try { return ((int)(this[this.tabletblCompanyExtension.lngCostingsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCostings' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.lngCostingsColumn] = value; }
            }

            public bool blnShowRetainedHolidayPay {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnShowRetainedHolidayPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowRetainedHolidayPay' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnShowRetainedHolidayPayColumn] = value; }
            }

            public bool blnBACSListDates {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnBACSListDatesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSListDates' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnBACSListDatesColumn] = value; }
            }

            public bool blnEmployeeList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEmployeeListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEmployeeListColumn] = value; }
            }

            public bool blnChequeList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnChequeListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnChequeList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnChequeListColumn] = value; }
            }

            public bool blnBACSList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnBACSListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnBACSListColumn] = value; }
            }

            public bool blnEmployeeDetailList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnEmployeeDetailListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeeDetailList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnEmployeeDetailListColumn] = value; }
            }

            public bool blnAEOSummary {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAEOSummaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEOSummary' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAEOSummaryColumn] = value; }
            }

            public bool blnAutopayList {
                get {
                    try { return ((bool)(this[this.tabletblCompanyExtension.blnAutopayListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAutopayList' in table 'tblCompanyExtension' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyExtension.blnAutopayListColumn] = value; }
            }
        }
    }
}
