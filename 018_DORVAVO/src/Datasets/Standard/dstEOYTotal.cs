// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEOYTotal : global::System.Data.DataSet {
        private tblEOYTotalDataTable tabletblEOYTotal;

        public dstEOYTotal() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEOYTotalDataTable tblEOYTotal { get { return this.tabletblEOYTotal; } }

        public override global::System.Data.DataSet Clone() {
            dstEOYTotal cln = ((dstEOYTotal)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEOYTotal = ((tblEOYTotalDataTable)(base.Tables["tblEOYTotal"]));
            if ((this.tabletblEOYTotal != null)) {
                this.tabletblEOYTotal.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEOYTotal";
            this.tabletblEOYTotal = new tblEOYTotalDataTable();
            base.Tables.Add(this.tabletblEOYTotal);
        }

        public partial class tblEOYTotalDataTable : global::System.Data.TypedTableBase<tblEOYTotalRow> {
            private global::System.Data.DataColumn columnlngPKEOYTotal;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngMonthNumber;
            private global::System.Data.DataColumn columndblTaxFunding;
            private global::System.Data.DataColumn columndblSAPSMPSPPSSPFunding;
            private global::System.Data.DataColumn columndblTaxCreditFunding;
            private global::System.Data.DataColumn columndblIncentive;
            private global::System.Data.DataColumn columndblCISDeductions;
            private global::System.Data.DataColumn columndblSubContractorPayments;
            private global::System.Data.DataColumn columndblIRPayments;
            private global::System.Data.DataColumn columndblSSPRecovery;
            private global::System.Data.DataColumn columndblSMPRecovery;
            private global::System.Data.DataColumn columndblSMPNIComp;
            private global::System.Data.DataColumn columndblSPPRecovery;
            private global::System.Data.DataColumn columndblSPPNIComp;
            private global::System.Data.DataColumn columndblSAPRecovery;
            private global::System.Data.DataColumn columndblSAPNIComp;
            private global::System.Data.DataColumn columndblCalculatedIRReturns;
            private global::System.Data.DataColumn columnblnAlreadySentByBacs;
            private global::System.Data.DataColumn columnstrCISMRCorrelationID;
            private global::System.Data.DataColumn columnstrCISMRStatus;
            private global::System.Data.DataColumn columnstrCISMRError;
            private global::System.Data.DataColumn columndblOverpaymentWithheld;
            private global::System.Data.DataColumn columndblASPPRecovery;
            private global::System.Data.DataColumn columndblASPPCompensation;
            private global::System.Data.DataColumn columndblOSPPRecovery;
            private global::System.Data.DataColumn columndblOSPPCompensation;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrRTIError;
            private global::System.Data.DataColumn columndblNICHoliday;
            private global::System.Data.DataColumn columnstrNotes;
            private global::System.Data.DataColumn columnstrNotes2;
            private global::System.Data.DataColumn columnblnP32ReportRun;
            private global::System.Data.DataColumn columndblEmploymentAllowance;
            private global::System.Data.DataColumn columndblShPPRecovery;
            private global::System.Data.DataColumn columndblShPPCompensation;
            private global::System.Data.DataColumn columndblEmpAllowanceDue;
            private global::System.Data.DataColumn columnlngWPKEOYTotal;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columndblApprenticeLevyPaid;
            private global::System.Data.DataColumn columndblApprenticeLevyAllowanceYTD;
            private global::System.Data.DataColumn columndblApprenticeLevyCreditYTD;
            private global::System.Data.DataColumn columndblApprenticeLevyCredit;
            private global::System.Data.DataColumn columndblApprenticeLevyDue;

            public tblEOYTotalDataTable() {
                this.TableName = "tblEOYTotal";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEOYTotalColumn { get { return this.columnlngPKEOYTotal; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngMonthNumberColumn { get { return this.columnlngMonthNumber; } }
            public global::System.Data.DataColumn dblTaxFundingColumn { get { return this.columndblTaxFunding; } }
            public global::System.Data.DataColumn dblSAPSMPSPPSSPFundingColumn { get { return this.columndblSAPSMPSPPSSPFunding; } }
            public global::System.Data.DataColumn dblTaxCreditFundingColumn { get { return this.columndblTaxCreditFunding; } }
            public global::System.Data.DataColumn dblIncentiveColumn { get { return this.columndblIncentive; } }
            public global::System.Data.DataColumn dblCISDeductionsColumn { get { return this.columndblCISDeductions; } }
            public global::System.Data.DataColumn dblSubContractorPaymentsColumn { get { return this.columndblSubContractorPayments; } }
            public global::System.Data.DataColumn dblIRPaymentsColumn { get { return this.columndblIRPayments; } }
            public global::System.Data.DataColumn dblSSPRecoveryColumn { get { return this.columndblSSPRecovery; } }
            public global::System.Data.DataColumn dblSMPRecoveryColumn { get { return this.columndblSMPRecovery; } }
            public global::System.Data.DataColumn dblSMPNICompColumn { get { return this.columndblSMPNIComp; } }
            public global::System.Data.DataColumn dblSPPRecoveryColumn { get { return this.columndblSPPRecovery; } }
            public global::System.Data.DataColumn dblSPPNICompColumn { get { return this.columndblSPPNIComp; } }
            public global::System.Data.DataColumn dblSAPRecoveryColumn { get { return this.columndblSAPRecovery; } }
            public global::System.Data.DataColumn dblSAPNICompColumn { get { return this.columndblSAPNIComp; } }
            public global::System.Data.DataColumn dblCalculatedIRReturnsColumn { get { return this.columndblCalculatedIRReturns; } }
            public global::System.Data.DataColumn blnAlreadySentByBacsColumn { get { return this.columnblnAlreadySentByBacs; } }
            public global::System.Data.DataColumn strCISMRCorrelationIDColumn { get { return this.columnstrCISMRCorrelationID; } }
            public global::System.Data.DataColumn strCISMRStatusColumn { get { return this.columnstrCISMRStatus; } }
            public global::System.Data.DataColumn strCISMRErrorColumn { get { return this.columnstrCISMRError; } }
            public global::System.Data.DataColumn dblOverpaymentWithheldColumn { get { return this.columndblOverpaymentWithheld; } }
            public global::System.Data.DataColumn dblASPPRecoveryColumn { get { return this.columndblASPPRecovery; } }
            public global::System.Data.DataColumn dblASPPCompensationColumn { get { return this.columndblASPPCompensation; } }
            public global::System.Data.DataColumn dblOSPPRecoveryColumn { get { return this.columndblOSPPRecovery; } }
            public global::System.Data.DataColumn dblOSPPCompensationColumn { get { return this.columndblOSPPCompensation; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strRTIErrorColumn { get { return this.columnstrRTIError; } }
            public global::System.Data.DataColumn dblNICHolidayColumn { get { return this.columndblNICHoliday; } }
            public global::System.Data.DataColumn strNotesColumn { get { return this.columnstrNotes; } }
            public global::System.Data.DataColumn strNotes2Column { get { return this.columnstrNotes2; } }
            public global::System.Data.DataColumn blnP32ReportRunColumn { get { return this.columnblnP32ReportRun; } }
            public global::System.Data.DataColumn dblEmploymentAllowanceColumn { get { return this.columndblEmploymentAllowance; } }
            public global::System.Data.DataColumn dblShPPRecoveryColumn { get { return this.columndblShPPRecovery; } }
            public global::System.Data.DataColumn dblShPPCompensationColumn { get { return this.columndblShPPCompensation; } }
            public global::System.Data.DataColumn dblEmpAllowanceDueColumn { get { return this.columndblEmpAllowanceDue; } }
            public global::System.Data.DataColumn lngWPKEOYTotalColumn { get { return this.columnlngWPKEOYTotal; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn dblApprenticeLevyPaidColumn { get { return this.columndblApprenticeLevyPaid; } }
            public global::System.Data.DataColumn dblApprenticeLevyAllowanceYTDColumn { get { return this.columndblApprenticeLevyAllowanceYTD; } }
            public global::System.Data.DataColumn dblApprenticeLevyCreditYTDColumn { get { return this.columndblApprenticeLevyCreditYTD; } }
            public global::System.Data.DataColumn dblApprenticeLevyCreditColumn { get { return this.columndblApprenticeLevyCredit; } }
            public global::System.Data.DataColumn dblApprenticeLevyDueColumn { get { return this.columndblApprenticeLevyDue; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEOYTotalRow this[int index] { get { return ((tblEOYTotalRow)(this.Rows[index])); } }

            public void AddtblEOYTotalRow(tblEOYTotalRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEOYTotalDataTable cln = ((tblEOYTotalDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEOYTotalDataTable(); }

            internal void InitVars() {
                this.columnlngPKEOYTotal = base.Columns["lngPKEOYTotal"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngMonthNumber = base.Columns["lngMonthNumber"];
                this.columndblTaxFunding = base.Columns["dblTaxFunding"];
                this.columndblSAPSMPSPPSSPFunding = base.Columns["dblSAPSMPSPPSSPFunding"];
                this.columndblTaxCreditFunding = base.Columns["dblTaxCreditFunding"];
                this.columndblIncentive = base.Columns["dblIncentive"];
                this.columndblCISDeductions = base.Columns["dblCISDeductions"];
                this.columndblSubContractorPayments = base.Columns["dblSubContractorPayments"];
                this.columndblIRPayments = base.Columns["dblIRPayments"];
                this.columndblSSPRecovery = base.Columns["dblSSPRecovery"];
                this.columndblSMPRecovery = base.Columns["dblSMPRecovery"];
                this.columndblSMPNIComp = base.Columns["dblSMPNIComp"];
                this.columndblSPPRecovery = base.Columns["dblSPPRecovery"];
                this.columndblSPPNIComp = base.Columns["dblSPPNIComp"];
                this.columndblSAPRecovery = base.Columns["dblSAPRecovery"];
                this.columndblSAPNIComp = base.Columns["dblSAPNIComp"];
                this.columndblCalculatedIRReturns = base.Columns["dblCalculatedIRReturns"];
                this.columnblnAlreadySentByBacs = base.Columns["blnAlreadySentByBacs"];
                this.columnstrCISMRCorrelationID = base.Columns["strCISMRCorrelationID"];
                this.columnstrCISMRStatus = base.Columns["strCISMRStatus"];
                this.columnstrCISMRError = base.Columns["strCISMRError"];
                this.columndblOverpaymentWithheld = base.Columns["dblOverpaymentWithheld"];
                this.columndblASPPRecovery = base.Columns["dblASPPRecovery"];
                this.columndblASPPCompensation = base.Columns["dblASPPCompensation"];
                this.columndblOSPPRecovery = base.Columns["dblOSPPRecovery"];
                this.columndblOSPPCompensation = base.Columns["dblOSPPCompensation"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrRTIError = base.Columns["strRTIError"];
                this.columndblNICHoliday = base.Columns["dblNICHoliday"];
                this.columnstrNotes = base.Columns["strNotes"];
                this.columnstrNotes2 = base.Columns["strNotes2"];
                this.columnblnP32ReportRun = base.Columns["blnP32ReportRun"];
                this.columndblEmploymentAllowance = base.Columns["dblEmploymentAllowance"];
                this.columndblShPPRecovery = base.Columns["dblShPPRecovery"];
                this.columndblShPPCompensation = base.Columns["dblShPPCompensation"];
                this.columndblEmpAllowanceDue = base.Columns["dblEmpAllowanceDue"];
                this.columnlngWPKEOYTotal = base.Columns["lngWPKEOYTotal"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columndblApprenticeLevyPaid = base.Columns["dblApprenticeLevyPaid"];
                this.columndblApprenticeLevyAllowanceYTD = base.Columns["dblApprenticeLevyAllowanceYTD"];
                this.columndblApprenticeLevyCreditYTD = base.Columns["dblApprenticeLevyCreditYTD"];
                this.columndblApprenticeLevyCredit = base.Columns["dblApprenticeLevyCredit"];
                this.columndblApprenticeLevyDue = base.Columns["dblApprenticeLevyDue"];
            }

            private void InitClass() {
                this.columnlngPKEOYTotal = new global::System.Data.DataColumn("lngPKEOYTotal", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEOYTotal);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngMonthNumber = new global::System.Data.DataColumn("lngMonthNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthNumber);
                this.columndblTaxFunding = new global::System.Data.DataColumn("dblTaxFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxFunding);
                this.columndblSAPSMPSPPSSPFunding = new global::System.Data.DataColumn("dblSAPSMPSPPSSPFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPSMPSPPSSPFunding);
                this.columndblTaxCreditFunding = new global::System.Data.DataColumn("dblTaxCreditFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxCreditFunding);
                this.columndblIncentive = new global::System.Data.DataColumn("dblIncentive", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIncentive);
                this.columndblCISDeductions = new global::System.Data.DataColumn("dblCISDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCISDeductions);
                this.columndblSubContractorPayments = new global::System.Data.DataColumn("dblSubContractorPayments", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorPayments);
                this.columndblIRPayments = new global::System.Data.DataColumn("dblIRPayments", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIRPayments);
                this.columndblSSPRecovery = new global::System.Data.DataColumn("dblSSPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPRecovery);
                this.columndblSMPRecovery = new global::System.Data.DataColumn("dblSMPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPRecovery);
                this.columndblSMPNIComp = new global::System.Data.DataColumn("dblSMPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPNIComp);
                this.columndblSPPRecovery = new global::System.Data.DataColumn("dblSPPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPRecovery);
                this.columndblSPPNIComp = new global::System.Data.DataColumn("dblSPPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPNIComp);
                this.columndblSAPRecovery = new global::System.Data.DataColumn("dblSAPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPRecovery);
                this.columndblSAPNIComp = new global::System.Data.DataColumn("dblSAPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPNIComp);
                this.columndblCalculatedIRReturns = new global::System.Data.DataColumn("dblCalculatedIRReturns", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCalculatedIRReturns);
                this.columnblnAlreadySentByBacs = new global::System.Data.DataColumn("blnAlreadySentByBacs", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAlreadySentByBacs);
                this.columnstrCISMRCorrelationID = new global::System.Data.DataColumn("strCISMRCorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISMRCorrelationID);
                this.columnstrCISMRStatus = new global::System.Data.DataColumn("strCISMRStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISMRStatus);
                this.columnstrCISMRError = new global::System.Data.DataColumn("strCISMRError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCISMRError);
                this.columndblOverpaymentWithheld = new global::System.Data.DataColumn("dblOverpaymentWithheld", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOverpaymentWithheld);
                this.columndblASPPRecovery = new global::System.Data.DataColumn("dblASPPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPRecovery);
                this.columndblASPPCompensation = new global::System.Data.DataColumn("dblASPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPCompensation);
                this.columndblOSPPRecovery = new global::System.Data.DataColumn("dblOSPPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPRecovery);
                this.columndblOSPPCompensation = new global::System.Data.DataColumn("dblOSPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPCompensation);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnstrRTIError = new global::System.Data.DataColumn("strRTIError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRTIError);
                this.columndblNICHoliday = new global::System.Data.DataColumn("dblNICHoliday", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNICHoliday);
                this.columnstrNotes = new global::System.Data.DataColumn("strNotes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNotes);
                this.columnstrNotes2 = new global::System.Data.DataColumn("strNotes2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNotes2);
                this.columnblnP32ReportRun = new global::System.Data.DataColumn("blnP32ReportRun", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP32ReportRun);
                this.columndblEmploymentAllowance = new global::System.Data.DataColumn("dblEmploymentAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmploymentAllowance);
                this.columndblShPPRecovery = new global::System.Data.DataColumn("dblShPPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblShPPRecovery);
                this.columndblShPPCompensation = new global::System.Data.DataColumn("dblShPPCompensation", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblShPPCompensation);
                this.columndblEmpAllowanceDue = new global::System.Data.DataColumn("dblEmpAllowanceDue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAllowanceDue);
                this.columnlngWPKEOYTotal = new global::System.Data.DataColumn("lngWPKEOYTotal", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKEOYTotal);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columndblApprenticeLevyPaid = new global::System.Data.DataColumn("dblApprenticeLevyPaid", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyPaid);
                this.columndblApprenticeLevyAllowanceYTD = new global::System.Data.DataColumn("dblApprenticeLevyAllowanceYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyAllowanceYTD);
                this.columndblApprenticeLevyCreditYTD = new global::System.Data.DataColumn("dblApprenticeLevyCreditYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyCreditYTD);
                this.columndblApprenticeLevyCredit = new global::System.Data.DataColumn("dblApprenticeLevyCredit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyCredit);
                this.columndblApprenticeLevyDue = new global::System.Data.DataColumn("dblApprenticeLevyDue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyDue);
            }

            public tblEOYTotalRow NewtblEOYTotalRow() { return ((tblEOYTotalRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEOYTotalRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEOYTotalRow); }
        }

        public partial class tblEOYTotalRow : global::System.Data.DataRow {
            private tblEOYTotalDataTable tabletblEOYTotal;

            internal tblEOYTotalRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEOYTotal = ((tblEOYTotalDataTable)(this.Table)); }

            public int lngPKEOYTotal {
                get {
                    try { return ((int)(this[this.tabletblEOYTotal.lngPKEOYTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEOYTotal' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngPKEOYTotalColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblEOYTotal.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngFKCompanyColumn] = value; }
            }

            public int lngMonthNumber {
                get {
                    try { return ((int)(this[this.tabletblEOYTotal.lngMonthNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthNumber' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngMonthNumberColumn] = value; }
            }

            public double dblTaxFunding {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblTaxFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxFunding' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblTaxFundingColumn] = value; }
            }

            public double dblSAPSMPSPPSSPFunding {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSAPSMPSPPSSPFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPSMPSPPSSPFunding' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSAPSMPSPPSSPFundingColumn] = value; }
            }

            public double dblTaxCreditFunding {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblTaxCreditFundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCreditFunding' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblTaxCreditFundingColumn] = value; }
            }

            public double dblIncentive {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblIncentiveColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIncentive' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblIncentiveColumn] = value; }
            }

            public double dblCISDeductions {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblCISDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCISDeductions' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblCISDeductionsColumn] = value; }
            }

            public double dblSubContractorPayments {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSubContractorPaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorPayments' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSubContractorPaymentsColumn] = value; }
            }

            public double dblIRPayments {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblIRPaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIRPayments' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblIRPaymentsColumn] = value; }
            }

            public double dblSSPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSSPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSSPRecoveryColumn] = value; }
            }

            public double dblSMPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSMPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSMPRecoveryColumn] = value; }
            }

            public double dblSMPNIComp {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSMPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPNIComp' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSMPNICompColumn] = value; }
            }

            public double dblSPPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSPPRecoveryColumn] = value; }
            }

            public double dblSPPNIComp {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSPPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPNIComp' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSPPNICompColumn] = value; }
            }

            public double dblSAPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSAPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSAPRecoveryColumn] = value; }
            }

            public double dblSAPNIComp {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblSAPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPNIComp' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblSAPNICompColumn] = value; }
            }

            public double dblCalculatedIRReturns {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblCalculatedIRReturnsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCalculatedIRReturns' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblCalculatedIRReturnsColumn] = value; }
            }

            public bool blnAlreadySentByBacs {
                get {
                    try { return ((bool)(this[this.tabletblEOYTotal.blnAlreadySentByBacsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAlreadySentByBacs' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.blnAlreadySentByBacsColumn] = value; }
            }

            public string strCISMRCorrelationID {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strCISMRCorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISMRCorrelationID' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strCISMRCorrelationIDColumn] = value; }
            }

            public string strCISMRStatus {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strCISMRStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISMRStatus' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strCISMRStatusColumn] = value; }
            }

            public string strCISMRError {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strCISMRErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCISMRError' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strCISMRErrorColumn] = value; }
            }

            public double dblOverpaymentWithheld {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblOverpaymentWithheldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOverpaymentWithheld' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblOverpaymentWithheldColumn] = value; }
            }

            public double dblASPPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblASPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblASPPRecoveryColumn] = value; }
            }

            public double dblASPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblASPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPCompensation' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblASPPCompensationColumn] = value; }
            }

            public double dblOSPPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblOSPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblOSPPRecoveryColumn] = value; }
            }

            public double dblOSPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblOSPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPCompensation' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblOSPPCompensationColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblEOYTotal.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngFKRTILogColumn] = value; }
            }

            public string strRTIError {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strRTIErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRTIError' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strRTIErrorColumn] = value; }
            }

            public double dblNICHoliday {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblNICHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNICHoliday' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblNICHolidayColumn] = value; }
            }

            public string strNotes {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strNotesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNotes' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strNotesColumn] = value; }
            }

            public string strNotes2 {
                get {
                    try { return ((string)(this[this.tabletblEOYTotal.strNotes2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNotes2' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.strNotes2Column] = value; }
            }

            public bool blnP32ReportRun {
                get {
                    try { return ((bool)(this[this.tabletblEOYTotal.blnP32ReportRunColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP32ReportRun' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.blnP32ReportRunColumn] = value; }
            }

            public double dblEmploymentAllowance {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblEmploymentAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmploymentAllowance' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblEmploymentAllowanceColumn] = value; }
            }

            public double dblShPPRecovery {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblShPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblShPPRecovery' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblShPPRecoveryColumn] = value; }
            }

            public double dblShPPCompensation {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblShPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblShPPCompensation' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblShPPCompensationColumn] = value; }
            }

            public double dblEmpAllowanceDue {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblEmpAllowanceDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAllowanceDue' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblEmpAllowanceDueColumn] = value; }
            }

            public long lngWPKEOYTotal {
                get {
                    try { return ((long)(this[this.tabletblEOYTotal.lngWPKEOYTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKEOYTotal' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngWPKEOYTotalColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblEOYTotal.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.lngenmPortalRowStatusColumn] = value; }
            }

            public double dblApprenticeLevyPaid {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblApprenticeLevyPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyPaid' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblApprenticeLevyPaidColumn] = value; }
            }

            public double dblApprenticeLevyAllowanceYTD {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblApprenticeLevyAllowanceYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyAllowanceYTD' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblApprenticeLevyAllowanceYTDColumn] = value; }
            }

            public double dblApprenticeLevyCreditYTD {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblApprenticeLevyCreditYTDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyCreditYTD' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblApprenticeLevyCreditYTDColumn] = value; }
            }

            public double dblApprenticeLevyCredit {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblApprenticeLevyCreditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyCredit' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblApprenticeLevyCreditColumn] = value; }
            }

            public double dblApprenticeLevyDue {
                get {
                    try { return ((double)(this[this.tabletblEOYTotal.dblApprenticeLevyDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblApprenticeLevyDue' in table 'tblEOYTotal' is DBNull.", e); }
                }
                set { this[this.tabletblEOYTotal.dblApprenticeLevyDueColumn] = value; }
            }
        }
    }
}
