// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportIRRemittance : global::System.Data.DataSet {
        private tblReportIRRemittanceDataTable tabletblReportIRRemittance;

        public dstReportIRRemittance() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportIRRemittanceDataTable tblReportIRRemittance { get { return this.tabletblReportIRRemittance; } }

        public override global::System.Data.DataSet Clone() {
            dstReportIRRemittance cln = ((dstReportIRRemittance)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportIRRemittance = ((tblReportIRRemittanceDataTable)(base.Tables["tblReportIRRemittance"]));
            if ((this.tabletblReportIRRemittance != null)) {
                this.tabletblReportIRRemittance.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportIRRemittance";
            this.tabletblReportIRRemittance = new tblReportIRRemittanceDataTable();
            base.Tables.Add(this.tabletblReportIRRemittance);
        }

        public partial class tblReportIRRemittanceDataTable : global::System.Data.TypedTableBase<tblReportIRRemittanceRow> {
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
            private global::System.Data.DataColumn columndblSSPRec2;
            private global::System.Data.DataColumn columndblNI2;
            private global::System.Data.DataColumn columndblSSPPaid2;
            private global::System.Data.DataColumn columndblOrdPatPaymentRec;
            private global::System.Data.DataColumn columndblAddPatPaymentRec;
            private global::System.Data.DataColumn columndblOrdPatPaymentNIComp;
            private global::System.Data.DataColumn columndblAddPatPaymentNIComp;
            private global::System.Data.DataColumn columndblSharedPLRec;
            private global::System.Data.DataColumn columndblSharedPLNIComp;

            public tblReportIRRemittanceDataTable() {
                this.TableName = "tblReportIRRemittance";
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
            public global::System.Data.DataColumn dblSSPRec2Column { get { return this.columndblSSPRec2; } }
            public global::System.Data.DataColumn dblNI2Column { get { return this.columndblNI2; } }
            public global::System.Data.DataColumn dblSSPPaid2Column { get { return this.columndblSSPPaid2; } }
            public global::System.Data.DataColumn dblOrdPatPaymentRecColumn { get { return this.columndblOrdPatPaymentRec; } }
            public global::System.Data.DataColumn dblAddPatPaymentRecColumn { get { return this.columndblAddPatPaymentRec; } }
            public global::System.Data.DataColumn dblOrdPatPaymentNICompColumn { get { return this.columndblOrdPatPaymentNIComp; } }
            public global::System.Data.DataColumn dblAddPatPaymentNICompColumn { get { return this.columndblAddPatPaymentNIComp; } }
            public global::System.Data.DataColumn dblSharedPLRecColumn { get { return this.columndblSharedPLRec; } }
            public global::System.Data.DataColumn dblSharedPLNICompColumn { get { return this.columndblSharedPLNIComp; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportIRRemittanceRow this[int index] { get { return ((tblReportIRRemittanceRow)(this.Rows[index])); } }

            public void AddtblReportIRRemittanceRow(tblReportIRRemittanceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportIRRemittanceDataTable cln = ((tblReportIRRemittanceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportIRRemittanceDataTable(); }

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
                this.columndblSSPRec2 = base.Columns["dblSSPRec2"];
                this.columndblNI2 = base.Columns["dblNI2"];
                this.columndblSSPPaid2 = base.Columns["dblSSPPaid2"];
                this.columndblOrdPatPaymentRec = base.Columns["dblOrdPatPaymentRec"];
                this.columndblAddPatPaymentRec = base.Columns["dblAddPatPaymentRec"];
                this.columndblOrdPatPaymentNIComp = base.Columns["dblOrdPatPaymentNIComp"];
                this.columndblAddPatPaymentNIComp = base.Columns["dblAddPatPaymentNIComp"];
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
                this.columndblSSPRec2 = new global::System.Data.DataColumn("dblSSPRec2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPRec2);
                this.columndblNI2 = new global::System.Data.DataColumn("dblNI2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNI2);
                this.columndblSSPPaid2 = new global::System.Data.DataColumn("dblSSPPaid2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPPaid2);
                this.columndblOrdPatPaymentRec = new global::System.Data.DataColumn("dblOrdPatPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOrdPatPaymentRec);
                this.columndblAddPatPaymentRec = new global::System.Data.DataColumn("dblAddPatPaymentRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAddPatPaymentRec);
                this.columndblOrdPatPaymentNIComp = new global::System.Data.DataColumn("dblOrdPatPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOrdPatPaymentNIComp);
                this.columndblAddPatPaymentNIComp = new global::System.Data.DataColumn("dblAddPatPaymentNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAddPatPaymentNIComp);
                this.columndblSharedPLRec = new global::System.Data.DataColumn("dblSharedPLRec", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLRec);
                this.columndblSharedPLNIComp = new global::System.Data.DataColumn("dblSharedPLNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLNIComp);
            }

            public tblReportIRRemittanceRow NewtblReportIRRemittanceRow() { return ((tblReportIRRemittanceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportIRRemittanceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportIRRemittanceRow); }
        }

        public partial class tblReportIRRemittanceRow : global::System.Data.DataRow {
            private tblReportIRRemittanceDataTable tabletblReportIRRemittance;

            internal tblReportIRRemittanceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportIRRemittance = ((tblReportIRRemittanceDataTable)(this.Table)); }

            public int lngPKReportIRRemittance {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngPKReportIRRemittanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportIRRemittance' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngPKReportIRRemittanceColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngFKCompanyColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngFKLUTaxYearColumn] = value; }
            }

            public int lngSection {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSection' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngSectionColumn] = value; }
            }

            public int lngPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayPeriod' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngPayPeriodColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngSortOrderColumn] = value; }
            }

            public string strPayPeriodDesc {
                get {
                    try { return ((string)(this[this.tabletblReportIRRemittance.strPayPeriodDescColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayPeriodDesc' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.strPayPeriodDescColumn] = value; }
            }

            public double dblIncomeTax {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblIncomeTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIncomeTax' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblIncomeTaxColumn] = value; }
            }

            public double dblSLoan {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSLoan' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSLoanColumn] = value; }
            }

            public double dblTaxCredits {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblTaxCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblTaxCreditsColumn] = value; }
            }

            public double dblNetNic {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblNetNicColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNetNic' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblNetNicColumn] = value; }
            }

            public double dblSicknessPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSicknessPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSicknessPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSicknessPaymentRecColumn] = value; }
            }

            public double dblMaternityPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblMaternityPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaternityPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblMaternityPaymentRecColumn] = value; }
            }

            public double dblMaternityPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblMaternityPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaternityPaymentNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblMaternityPaymentNICompColumn] = value; }
            }

            public double dblPaternityPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblPaternityPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPaternityPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblPaternityPaymentRecColumn] = value; }
            }

            public double dblPaternityPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblPaternityPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPaternityPaymentNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblPaternityPaymentNICompColumn] = value; }
            }

            public double dblAdoptionPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblAdoptionPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAdoptionPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblAdoptionPaymentRecColumn] = value; }
            }

            public double dblAdoptionPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblAdoptionPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAdoptionPaymentNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblAdoptionPaymentNICompColumn] = value; }
            }

            public double dblSubContractorTax {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSubContractorTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorTax' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSubContractorTaxColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportIRRemittance.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.lngFKUserColumn] = value; }
            }

            public double dblSSPRec2 {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSSPRec2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPRec2' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSSPRec2Column] = value; }
            }

            public double dblNI2 {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblNI2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNI2' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblNI2Column] = value; }
            }

            public double dblSSPPaid2 {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSSPPaid2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPPaid2' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSSPPaid2Column] = value; }
            }

            public double dblOrdPatPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblOrdPatPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOrdPatPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblOrdPatPaymentRecColumn] = value; }
            }

            public double dblAddPatPaymentRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblAddPatPaymentRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAddPatPaymentRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblAddPatPaymentRecColumn] = value; }
            }

            public double dblOrdPatPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblOrdPatPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOrdPatPaymentNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblOrdPatPaymentNICompColumn] = value; }
            }

            public double dblAddPatPaymentNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblAddPatPaymentNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAddPatPaymentNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblAddPatPaymentNICompColumn] = value; }
            }

            public double dblSharedPLRec {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSharedPLRecColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLRec' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSharedPLRecColumn] = value; }
            }

            public double dblSharedPLNIComp {
                get {
                    try { return ((double)(this[this.tabletblReportIRRemittance.dblSharedPLNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLNIComp' in table 'tblReportIRRemittance' is DBNull.", e); }
                }
                set { this[this.tabletblReportIRRemittance.dblSharedPLNICompColumn] = value; }
            }
        }
    }
}
