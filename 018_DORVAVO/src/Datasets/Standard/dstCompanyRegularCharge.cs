// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyRegularCharge : global::System.Data.DataSet {
        private tblCompanyRegularChargeDataTable tabletblCompanyRegularCharge;

        public dstCompanyRegularCharge() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyRegularChargeDataTable tblCompanyRegularCharge { get { return this.tabletblCompanyRegularCharge; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyRegularCharge cln = ((dstCompanyRegularCharge)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyRegularCharge = ((tblCompanyRegularChargeDataTable)(base.Tables["tblCompanyRegularCharge"]));
            if ((this.tabletblCompanyRegularCharge != null)) {
                this.tabletblCompanyRegularCharge.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyRegularCharge";
            this.tabletblCompanyRegularCharge = new tblCompanyRegularChargeDataTable();
            base.Tables.Add(this.tabletblCompanyRegularCharge);
        }

        public partial class tblCompanyRegularChargeDataTable : global::System.Data.TypedTableBase<tblCompanyRegularChargeRow> {
            private global::System.Data.DataColumn columnlngPKCompanyRegularCharge;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKLURegularCharge;
            private global::System.Data.DataColumn columndblRate;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnlngenmAmountType;

            public tblCompanyRegularChargeDataTable() {
                this.TableName = "tblCompanyRegularCharge";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyRegularChargeColumn { get { return this.columnlngPKCompanyRegularCharge; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKLURegularChargeColumn { get { return this.columnlngFKLURegularCharge; } }
            public global::System.Data.DataColumn dblRateColumn { get { return this.columndblRate; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn lngenmAmountTypeColumn { get { return this.columnlngenmAmountType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyRegularChargeRow this[int index] { get { return ((tblCompanyRegularChargeRow)(this.Rows[index])); } }

            public void AddtblCompanyRegularChargeRow(tblCompanyRegularChargeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyRegularChargeDataTable cln = ((tblCompanyRegularChargeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyRegularChargeDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyRegularCharge = base.Columns["lngPKCompanyRegularCharge"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKLURegularCharge = base.Columns["lngFKLURegularCharge"];
                this.columndblRate = base.Columns["dblRate"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnlngenmAmountType = base.Columns["lngenmAmountType"];
            }

            private void InitClass() {
                this.columnlngPKCompanyRegularCharge = new global::System.Data.DataColumn("lngPKCompanyRegularCharge", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyRegularCharge);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKLURegularCharge = new global::System.Data.DataColumn("lngFKLURegularCharge", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLURegularCharge);
                this.columndblRate = new global::System.Data.DataColumn("dblRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnlngenmAmountType = new global::System.Data.DataColumn("lngenmAmountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAmountType);
            }

            public tblCompanyRegularChargeRow NewtblCompanyRegularChargeRow() { return ((tblCompanyRegularChargeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyRegularChargeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyRegularChargeRow); }
        }

        public partial class tblCompanyRegularChargeRow : global::System.Data.DataRow {
            private tblCompanyRegularChargeDataTable tabletblCompanyRegularCharge;

            internal tblCompanyRegularChargeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyRegularCharge = ((tblCompanyRegularChargeDataTable)(this.Table)); }

            public int lngPKCompanyRegularCharge {
                get {
                    try { return ((int)(this[this.tabletblCompanyRegularCharge.lngPKCompanyRegularChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyRegularCharge' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.lngPKCompanyRegularChargeColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyRegularCharge.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.lngFKCompanyColumn] = value; }
            }

            public int lngFKLURegularCharge {
                get {
                    try { return ((int)(this[this.tabletblCompanyRegularCharge.lngFKLURegularChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLURegularCharge' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.lngFKLURegularChargeColumn] = value; }
            }

            public double dblRate {
                get {
                    try { return ((double)(this[this.tabletblCompanyRegularCharge.dblRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.dblRateColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblCompanyRegularCharge.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.dblAmountColumn] = value; }
            }

            public int lngenmAmountType {
                get {
                    try { return ((int)(this[this.tabletblCompanyRegularCharge.lngenmAmountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAmountType' in table 'tblCompanyRegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyRegularCharge.lngenmAmountTypeColumn] = value; }
            }
        }
    }
}
