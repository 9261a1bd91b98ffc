// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstIRRemittanceExcludeCT : global::System.Data.DataSet {
        private tblIRRemittanceExcludeCTDataTable tabletblIRRemittanceExcludeCT;

        public dstIRRemittanceExcludeCT() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblIRRemittanceExcludeCTDataTable tblIRRemittanceExcludeCT { get { return this.tabletblIRRemittanceExcludeCT; } }

        public override global::System.Data.DataSet Clone() {
            dstIRRemittanceExcludeCT cln = ((dstIRRemittanceExcludeCT)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblIRRemittanceExcludeCT = ((tblIRRemittanceExcludeCTDataTable)(base.Tables["tblIRRemittanceExcludeCT"]));
            if ((this.tabletblIRRemittanceExcludeCT != null)) {
                this.tabletblIRRemittanceExcludeCT.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstIRRemittanceExcludeCT";
            this.tabletblIRRemittanceExcludeCT = new tblIRRemittanceExcludeCTDataTable();
            base.Tables.Add(this.tabletblIRRemittanceExcludeCT);
        }

        public partial class tblIRRemittanceExcludeCTDataTable : global::System.Data.TypedTableBase<tblIRRemittanceExcludeCTRow> {
            private global::System.Data.DataColumn columnlngPKReportIRRemittance;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKLUTaxYear;
            private global::System.Data.DataColumn columnlngSection;
            private global::System.Data.DataColumn columnlngPayPeriod;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnstrPayPeriodDesc;
            private global::System.Data.DataColumn columndblIncomeTax;
            private global::System.Data.DataColumn columndblSLoan;
            private global::System.Data.DataColumn columndblTaxCredits;
            private global::System.Data.DataColumn columndblNetNic;
            private global::System.Data.DataColumn columndblSicknessPaymentRec;
            private global::System.Data.DataColumn columndblMaternityPaymentRec;
            private global::System.Data.DataColumn columndblMaternityPaymentNIComp;
            private global::System.Data.DataColumn columndblPaternityPaymentRec;
            private global::System.Data.DataColumn columndblPaternityPaymentNIComp;
            private global::System.Data.DataColumn columndblAdoptionPaymentRec;
            private global::System.Data.DataColumn columndblAdoptionPaymentNIComp;
            private global::System.Data.DataColumn columndblSubContractorTax;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columndblOrdPatPaymentRec;
            private global::System.Data.DataColumn columndblAddPatPaymentRec;
            private global::System.Data.DataColumn columndblOrdPatPaymentNIComp;
            private global::System.Data.DataColumn columndblAddPatPaymentNIComp;
            private global::System.Data.DataColumn columndblSSPRec2;
            private global::System.Data.DataColumn columndblNI2;
            private global::System.Data.DataColumn columndblSSPPaid2;
            private global::System.Data.DataColumn columndblSharedPLRec;
            private global::System.Data.DataColumn columndblSharedPLNIComp;

            public tblIRRemittanceExcludeCTDataTable() {
                this.TableName = "tblIRRemittanceExcludeCT";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportIRRemittanceColumn { get { return this.columnlngPKReportIRRemittance; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKLUTaxYearColumn { get { return this.columnlngFKLUTaxYear; } }
            public global::System.Data.DataColumn lngSectionColumn { get { return this.columnlngSection; } }
            public global::System.Data.DataColumn lngPayPeriodColumn { get { return this.columnlngPayPeriod; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn strPayPeriodDescColumn { get { return this.columnstrPayPeriodDesc; } }
            public global::System.Data.DataColumn dblIncomeTaxColumn { get { return this.columndblIncomeTax; } }
            public global::System.Data.DataColumn dblSLoanColumn { get { return this.columndblSLoan; } }
            public global::System.Data.DataColumn dblTaxCreditsColumn { get { return this.columndblTaxCredits; } }
            public global::System.Data.DataColumn dblNetNicColumn { get { return this.columndblNetNic; } }
            public global::System.Data.DataColumn dblSicknessPaymentRecColumn { get { return this.columndblSicknessPaymentRec; } }
            public global::System.Data.DataColumn dblMaternityPaymentRecColumn { get { return this.columndblMaternityPaymentRec; } }
            public global::System.Data.DataColumn dblMaternityPaymentNICompColumn { get { return this.columndblMaternityPaymentNIComp; } }
            public global::System.Data.DataColumn dblPaternityPaymentRecColumn { get { return this.columndblPaternityPaymentRec; } }
            public global::System.Data.DataColumn dblPaternityPaymentNICompColumn { get { return this.columndblPaternityPaymentNIComp; } }
            public global::System.Data.DataColumn dblAdoptionPaymentRecColumn { get { return this.columndblAdoptionPaymentRec; } }
            public global::System.Data.DataColumn dblAdoptionPaymentNICompColumn { get { return this.columndblAdoptionPaymentNIComp; } }
            public global::System.Data.DataColumn dblSubContractorTaxColumn { get { return this.columndblSubContractorTax; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn dblOrdPatPaymentRecColumn { get { return this.columndblOrdPatPaymentRec; } }
            public global::System.Data.DataColumn dblAddPatPaymentRecColumn { get { return this.columndblAddPatPaymentRec; } }
            public global::System.Data.DataColumn dblOrdPatPaymentNICompColumn { get { return this.columndblOrdPatPaymentNIComp; } }
            public global::System.Data.DataColumn dblAddPatPaymentNICompColumn { get { return this.columndblAddPatPaymentNIComp; } }
            public global::System.Data.DataColumn dblSSPRec2Column { get { return this.columndblSSPRec2; } }
            public global::System.Data.DataColumn dblNI2Column { get { return this.columndblNI2; } }
            public global::System.Data.DataColumn dblSSPPaid2Column { get { return this.columndblSSPPaid2; } }
            public global::System.Data.DataColumn dblSharedPLRecColumn { get { return this.columndblSharedPLRec; } }
            public global::System.Data.DataColumn dblSharedPLNICompColumn { get { return this.columndblSharedPLNIComp; } }

            public int Count { get { return this.Rows.Count; } }

            public tblIRRemittanceExcludeCTRow this[int index] { get { return ((tblIRRemittanceExcludeCTRow)(this.Rows[index])); } }

            public void AddtblIRRemittanceExcludeCTRow(tblIRRemittanceExcludeCTRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblIRRemittanceExcludeCTDataTable cln = ((tblIRRemittanceExcludeCTDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblIRRemittanceExcludeCTDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportIRRemittance = base.Columns["lngPKReportIRRemittance"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKLUTaxYear = base.Columns["lngFKLUTaxYear"];
                this.columnlngSection = base.Columns["lngSection"];
                this.columnlngPayPeriod = base.Columns["lngPayPeriod"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnstrPayPeriodDesc = base.Columns["strPayPeriodDesc"];
                this.columndblIncomeTax = base.Columns["dblIncomeTax"];
                this.columndblSLoan = base.Columns["dblSLoan"];
                this.columndblTaxCredits = base.Columns["dblTaxCredits"];
                this.columndblNetNic = base.Columns["dblNetNic"];
                this.columndblSicknessPaymentRec = base.Columns["dblSicknessPaymentRec"];
                this.columndblMaternityPaymentRec = base.Columns["dblMaternityPaymentRec"];
                this.columndblMaternityPaymentNIComp = base.Columns["dblMaternityPaymentNIComp"];
                this.columndblPaternityPaymentRec = base.Columns["dblPaternityPaymentRec"];
                this.columndblPaternityPaymentNIComp = base.Columns["dblPaternityPaymentNIComp"];
                this.columndblAdoptionPaymentRec = base.Columns["dblAdoptionPaymentRec"];
                this.columndblAdoptionPaymentNIComp = base.Columns["dblAdoptionPaymentNIComp"];
                this.columndblSubContractorTax = base.Columns["dblSubContractorTax"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columndblOrdPatPaymentRec = base.Columns["dblOrdPatPaymentRec"];
                this.columndblAddPatPaymentRec = base.Columns["dblAddPatPaymentRec"];
                this.columndblOrdPatPaymentNIComp = base.Columns["dblOrdPatPaymentNIComp"];
                this.columndblAddPatPaymentNIComp = base.Columns["dblAddPatPaymentNIComp"];
                this.columndblSSPRec2 = base.Columns["dblSSPRec2"];
                this.columndblNI2 = base.Columns["dblNI2"];
                this.columndblSSPPaid2 = base.Columns["dblSSPPaid2"];
                this.columndblSharedPLRec = base.Columns["dblSharedPLRec"];
                this.columndblSharedPLNIComp = base.Columns["dblSharedPLNIComp"];
            }

            private void InitClass() {
                this.columnlngPKReportIRRemittance = new global::System.Data.DataColumn("lngPKReportIRRemittance", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportIRRemittance);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKLUTaxYear = new global::System.Data.DataColumn("lngFKLUTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTaxYear);
                this.columnlngSection = new global::System.Data.DataColumn("lngSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSection);
                this.columnlngPayPeriod = new global::System.Data.DataColumn("lngPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayPeriod);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnstrPayPeriodDesc = new global::System.Data.DataColumn("strPayPeriodDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayPeriodDesc);
                this.columndblIncomeTax = new global::System.Data.DataColumn("dblIncomeTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIncomeTax);
                this.columndblSLoan = new global::System.Data.DataColumn("dblSLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSLoan);
                this.columndblTaxCredits = new global::System.Data.DataColumn("dblTaxCredits", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxCredits);
                this.columndblNetNic = new global::System.Data.DataColumn("dblNetNic", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNetNic);
                this.columndblSicknessPaymentRec = new global::System.Data.DataColumn("dblSicknessPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSicknessPaymentRec);
                this.columndblMaternityPaymentRec = new global::System.Data.DataColumn("dblMaternityPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMaternityPaymentRec);
                this.columndblMaternityPaymentNIComp = new global::System.Data.DataColumn("dblMaternityPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMaternityPaymentNIComp);
                this.columndblPaternityPaymentRec = new global::System.Data.DataColumn("dblPaternityPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPaternityPaymentRec);
                this.columndblPaternityPaymentNIComp = new global::System.Data.DataColumn("dblPaternityPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPaternityPaymentNIComp);
                this.columndblAdoptionPaymentRec = new global::System.Data.DataColumn("dblAdoptionPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAdoptionPaymentRec);
                this.columndblAdoptionPaymentNIComp = new global::System.Data.DataColumn("dblAdoptionPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAdoptionPaymentNIComp);
                this.columndblSubContractorTax = new global::System.Data.DataColumn("dblSubContractorTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorTax);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columndblOrdPatPaymentRec = new global::System.Data.DataColumn("dblOrdPatPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOrdPatPaymentRec);
                this.columndblAddPatPaymentRec = new global::System.Data.DataColumn("dblAddPatPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAddPatPaymentRec);
                this.columndblOrdPatPaymentNIComp = new global::System.Data.DataColumn("dblOrdPatPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOrdPatPaymentNIComp);
                this.columndblAddPatPaymentNIComp = new global::System.Data.DataColumn("dblAddPatPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAddPatPaymentNIComp);
                this.columndblSSPRec2 = new global::System.Data.DataColumn("dblSSPRec2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPRec2);
                this.columndblNI2 = new global::System.Data.DataColumn("dblNI2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNI2);
                this.columndblSSPPaid2 = new global::System.Data.DataColumn("dblSSPPaid2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPPaid2);
                this.columndblSharedPLRec = new global::System.Data.DataColumn("dblSharedPLRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLRec);
                this.columndblSharedPLNIComp = new global::System.Data.DataColumn("dblSharedPLNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLNIComp);
            }

            public tblIRRemittanceExcludeCTRow NewtblIRRemittanceExcludeCTRow() { return ((tblIRRemittanceExcludeCTRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblIRRemittanceExcludeCTRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblIRRemittanceExcludeCTRow); }
        }

        public partial class tblIRRemittanceExcludeCTRow : global::System.Data.DataRow {
            private tblIRRemittanceExcludeCTDataTable tabletblIRRemittanceExcludeCT;

            internal tblIRRemittanceExcludeCTRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblIRRemittanceExcludeCT = ((tblIRRemittanceExcludeCTDataTable)(this.Table)); }

            public int lngPKReportIRRemittance {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngPKReportIRRemittanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportIRRemittance' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngPKReportIRRemittanceColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngFKCompanyColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngFKLUTaxYearColumn] = value; }
            }

            public int lngSection {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSection' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngSectionColumn] = value; }
            }

            public int lngPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayPeriod' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngPayPeriodColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngSortOrderColumn] = value; }
            }

            public string strPayPeriodDesc {
                get {
                    try { return ((string)(this[this.tabletblIRRemittanceExcludeCT.strPayPeriodDescColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayPeriodDesc' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.strPayPeriodDescColumn] = value; }
            }

            public double dblIncomeTax {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblIncomeTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIncomeTax' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblIncomeTaxColumn] = value; }
            }

            public double dblSLoan {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSLoan' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSLoanColumn] = value; }
            }

            public double dblTaxCredits {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblTaxCreditsColumn] = value; }
            }

            public double dblNetNic {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblNetNicColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNetNic' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblNetNicColumn] = value; }
            }

            public double dblSicknessPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSicknessPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSicknessPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSicknessPaymentRecColumn] = value; }
            }

            public double dblMaternityPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblMaternityPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaternityPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblMaternityPaymentRecColumn] = value; }
            }

            public double dblMaternityPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblMaternityPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaternityPaymentNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblMaternityPaymentNICompColumn] = value; }
            }

            public double dblPaternityPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblPaternityPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPaternityPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblPaternityPaymentRecColumn] = value; }
            }

            public double dblPaternityPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblPaternityPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPaternityPaymentNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblPaternityPaymentNICompColumn] = value; }
            }

            public double dblAdoptionPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblAdoptionPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAdoptionPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblAdoptionPaymentRecColumn] = value; }
            }

            public double dblAdoptionPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblAdoptionPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAdoptionPaymentNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblAdoptionPaymentNICompColumn] = value; }
            }

            public double dblSubContractorTax {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSubContractorTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorTax' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSubContractorTaxColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblIRRemittanceExcludeCT.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.lngFKUserColumn] = value; }
            }

            public double dblOrdPatPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblOrdPatPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOrdPatPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblOrdPatPaymentRecColumn] = value; }
            }

            public double dblAddPatPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblAddPatPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAddPatPaymentRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblAddPatPaymentRecColumn] = value; }
            }

            public double dblOrdPatPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblOrdPatPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOrdPatPaymentNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblOrdPatPaymentNICompColumn] = value; }
            }

            public double dblAddPatPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblAddPatPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAddPatPaymentNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblAddPatPaymentNICompColumn] = value; }
            }

            public double dblSSPRec2 {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSSPRec2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPRec2' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSSPRec2Column] = value; }
            }

            public double dblNI2 {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblNI2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNI2' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblNI2Column] = value; }
            }

            public double dblSSPPaid2 {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSSPPaid2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPPaid2' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSSPPaid2Column] = value; }
            }

            public double dblSharedPLRec {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSharedPLRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLRec' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSharedPLRecColumn] = value; }
            }

            public double dblSharedPLNIComp {
                get {
                    try { return ((double)(this[this.tabletblIRRemittanceExcludeCT.dblSharedPLNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLNIComp' in table 'tblIRRemittanceExcludeCT' is DBNull.", e); }
                }
                set { this[this.tabletblIRRemittanceExcludeCT.dblSharedPLNICompColumn] = value; }
            }
        }
    }
}
